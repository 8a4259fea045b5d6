Partial Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCharDistanceTable))
        Me.TextBox_1 = New System.Windows.Forms.TextBox()
        Me.TextBox_0 = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBox_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_5 = New System.Windows.Forms.TextBox()
        Me.TextBox_6 = New System.Windows.Forms.TextBox()
        Me.TextBox_7 = New System.Windows.Forms.TextBox()
        Me.TextBox_8 = New System.Windows.Forms.TextBox()
        Me.TextBox_9 = New System.Windows.Forms.TextBox()
        Me.TextBox_10 = New System.Windows.Forms.TextBox()
        Me.TextBox_11 = New System.Windows.Forms.TextBox()
        Me.TextBox_12 = New System.Windows.Forms.TextBox()
        Me.TextBox_13 = New System.Windows.Forms.TextBox()
        Me.TextBox_14 = New System.Windows.Forms.TextBox()
        Me.TextBox_15 = New System.Windows.Forms.TextBox()
        Me.TextBox_16 = New System.Windows.Forms.TextBox()
        Me.TextBox_17 = New System.Windows.Forms.TextBox()
        Me.TextBox_18 = New System.Windows.Forms.TextBox()
        Me.TextBox_19 = New System.Windows.Forms.TextBox()
        Me.TextBox_20 = New System.Windows.Forms.TextBox()
        Me.TextBox_21 = New System.Windows.Forms.TextBox()
        Me.TextBox_22 = New System.Windows.Forms.TextBox()
        Me.TextBox_23 = New System.Windows.Forms.TextBox()
        Me.TextBox_24 = New System.Windows.Forms.TextBox()
        Me.TextBox_25 = New System.Windows.Forms.TextBox()
        Me.TextBox_26 = New System.Windows.Forms.TextBox()
        Me.TextBox_27 = New System.Windows.Forms.TextBox()
        Me.TextBox_28 = New System.Windows.Forms.TextBox()
        Me.TextBox_29 = New System.Windows.Forms.TextBox()
        Me.TextBox_30 = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBoxShowChar_0 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_1 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_2 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_3 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_4 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_5 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_6 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_7 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_8 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_9 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_10 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_11 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_12 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_13 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_14 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_15 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_16 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_17 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_18 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_19 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_20 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_21 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_22 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_23 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_24 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_25 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_26 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_27 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_28 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_29 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_30 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowChar_31 = New System.Windows.Forms.TextBox()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.TextBoxLeft = New System.Windows.Forms.TextBox()
        Me.TextBoxRight = New System.Windows.Forms.TextBox()
        Me.TextBoxCharPair = New System.Windows.Forms.TextBox()
        Me.RichTextBoxForDist = New System.Windows.Forms.RichTextBox()
        Me.TextBoxSpaceCharCombo = New System.Windows.Forms.TextBox()
        Me.CheckBoxUseVarSpaceChar = New System.Windows.Forms.CheckBox()
        Me.TextBoxComboChar_0 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_1 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_2 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_3 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_4 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_5 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_6 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_7 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_8 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_9 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_10 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_11 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_12 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_13 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_14 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_15 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_16 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_17 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_18 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_19 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_20 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_21 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_22 = New System.Windows.Forms.TextBox()
        Me.LabelShowCharPair = New System.Windows.Forms.Label()
        Me.LabelShowCombSpacePair = New System.Windows.Forms.Label()
        Me.TextBoxShowSpaceFlag1 = New System.Windows.Forms.TextBox()
        Me.TextBoxShowSpaceFlag2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelIn = New System.Windows.Forms.Label()
        Me.LabelOut = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelClearCharPair = New System.Windows.Forms.Label()
        Me.LabelClearSpacePair = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelInSpace = New System.Windows.Forms.Label()
        Me.LabelOutSpace = New System.Windows.Forms.Label()
        Me.RdbShowAll = New System.Windows.Forms.RadioButton()
        Me.RdbShowLeft = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelZoomLarge = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelZoomIni = New System.Windows.Forms.Label()
        Me.LabelZoomSmall = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelWarning = New System.Windows.Forms.Label()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.CheckBoxUseFontScale = New System.Windows.Forms.CheckBox()
        Me.TextBoxNormalFont = New System.Windows.Forms.TextBox()
        Me.TextBoxBigFont = New System.Windows.Forms.TextBox()
        Me.CheckBoxShowBigFont = New System.Windows.Forms.CheckBox()
        Me.TextBoxComboChar_29 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_28 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_27 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_26 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_25 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_24 = New System.Windows.Forms.TextBox()
        Me.TextBoxComboChar_23 = New System.Windows.Forms.TextBox()
        Me.CheckBox_0W1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_0W2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Ref1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ref2 = New System.Windows.Forms.TextBox()
        Me.LabelZeroView = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_1
        '
        Me.TextBox_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_1.Location = New System.Drawing.Point(52, 0)
        Me.TextBox_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_1.Name = "TextBox_1"
        Me.TextBox_1.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_1.TabIndex = 3
        Me.TextBox_1.Text = "1"
        Me.TextBox_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_1.WordWrap = False
        '
        'TextBox_0
        '
        Me.TextBox_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_0.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_0.Location = New System.Drawing.Point(0, 0)
        Me.TextBox_0.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_0.Name = "TextBox_0"
        Me.TextBox_0.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_0.TabIndex = 2
        Me.TextBox_0.Text = "0"
        Me.TextBox_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_0.WordWrap = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_0)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_4)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_5)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_6)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_7)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_8)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_9)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_10)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_11)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_12)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_13)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_14)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_15)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_16)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_17)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_18)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_19)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_20)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_21)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_22)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_23)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_24)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_25)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_26)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_27)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_28)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_29)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_30)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(28, 2)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1612, 21)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'TextBox_2
        '
        Me.TextBox_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_2.Location = New System.Drawing.Point(104, 0)
        Me.TextBox_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_2.Name = "TextBox_2"
        Me.TextBox_2.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_2.TabIndex = 4
        Me.TextBox_2.Text = "2"
        Me.TextBox_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_2.WordWrap = False
        '
        'TextBox_3
        '
        Me.TextBox_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_3.Location = New System.Drawing.Point(156, 0)
        Me.TextBox_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_3.Name = "TextBox_3"
        Me.TextBox_3.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_3.TabIndex = 5
        Me.TextBox_3.Text = "3"
        Me.TextBox_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_3.WordWrap = False
        '
        'TextBox_4
        '
        Me.TextBox_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_4.Location = New System.Drawing.Point(208, 0)
        Me.TextBox_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_4.Name = "TextBox_4"
        Me.TextBox_4.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_4.TabIndex = 6
        Me.TextBox_4.Text = "4"
        Me.TextBox_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_4.WordWrap = False
        '
        'TextBox_5
        '
        Me.TextBox_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_5.Location = New System.Drawing.Point(260, 0)
        Me.TextBox_5.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_5.Name = "TextBox_5"
        Me.TextBox_5.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_5.TabIndex = 7
        Me.TextBox_5.Text = "5"
        Me.TextBox_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_5.WordWrap = False
        '
        'TextBox_6
        '
        Me.TextBox_6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_6.Location = New System.Drawing.Point(312, 0)
        Me.TextBox_6.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_6.Name = "TextBox_6"
        Me.TextBox_6.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_6.TabIndex = 8
        Me.TextBox_6.Text = "6"
        Me.TextBox_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_6.WordWrap = False
        '
        'TextBox_7
        '
        Me.TextBox_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_7.Location = New System.Drawing.Point(364, 0)
        Me.TextBox_7.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_7.Name = "TextBox_7"
        Me.TextBox_7.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_7.TabIndex = 9
        Me.TextBox_7.Text = "7"
        Me.TextBox_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_7.WordWrap = False
        '
        'TextBox_8
        '
        Me.TextBox_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_8.Location = New System.Drawing.Point(416, 0)
        Me.TextBox_8.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_8.Name = "TextBox_8"
        Me.TextBox_8.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_8.TabIndex = 10
        Me.TextBox_8.Text = "8"
        Me.TextBox_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_8.WordWrap = False
        '
        'TextBox_9
        '
        Me.TextBox_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_9.Location = New System.Drawing.Point(468, 0)
        Me.TextBox_9.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_9.Name = "TextBox_9"
        Me.TextBox_9.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_9.TabIndex = 11
        Me.TextBox_9.Text = "9"
        Me.TextBox_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_9.WordWrap = False
        '
        'TextBox_10
        '
        Me.TextBox_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_10.Location = New System.Drawing.Point(520, 0)
        Me.TextBox_10.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_10.Name = "TextBox_10"
        Me.TextBox_10.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_10.TabIndex = 12
        Me.TextBox_10.Text = "10"
        Me.TextBox_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_10.WordWrap = False
        '
        'TextBox_11
        '
        Me.TextBox_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_11.Location = New System.Drawing.Point(572, 0)
        Me.TextBox_11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_11.Name = "TextBox_11"
        Me.TextBox_11.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_11.TabIndex = 13
        Me.TextBox_11.Text = "11"
        Me.TextBox_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_11.WordWrap = False
        '
        'TextBox_12
        '
        Me.TextBox_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_12.Location = New System.Drawing.Point(624, 0)
        Me.TextBox_12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_12.Name = "TextBox_12"
        Me.TextBox_12.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_12.TabIndex = 14
        Me.TextBox_12.Text = "12"
        Me.TextBox_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_12.WordWrap = False
        '
        'TextBox_13
        '
        Me.TextBox_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_13.Location = New System.Drawing.Point(676, 0)
        Me.TextBox_13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_13.Name = "TextBox_13"
        Me.TextBox_13.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_13.TabIndex = 15
        Me.TextBox_13.Text = "13"
        Me.TextBox_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_13.WordWrap = False
        '
        'TextBox_14
        '
        Me.TextBox_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_14.Location = New System.Drawing.Point(728, 0)
        Me.TextBox_14.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_14.Name = "TextBox_14"
        Me.TextBox_14.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_14.TabIndex = 16
        Me.TextBox_14.Text = "14"
        Me.TextBox_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_14.WordWrap = False
        '
        'TextBox_15
        '
        Me.TextBox_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_15.Location = New System.Drawing.Point(780, 0)
        Me.TextBox_15.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_15.Name = "TextBox_15"
        Me.TextBox_15.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_15.TabIndex = 17
        Me.TextBox_15.Text = "15"
        Me.TextBox_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_15.WordWrap = False
        '
        'TextBox_16
        '
        Me.TextBox_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_16.Location = New System.Drawing.Point(832, 0)
        Me.TextBox_16.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_16.Name = "TextBox_16"
        Me.TextBox_16.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_16.TabIndex = 18
        Me.TextBox_16.Text = "16"
        Me.TextBox_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_16.WordWrap = False
        '
        'TextBox_17
        '
        Me.TextBox_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_17.Location = New System.Drawing.Point(884, 0)
        Me.TextBox_17.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_17.Name = "TextBox_17"
        Me.TextBox_17.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_17.TabIndex = 19
        Me.TextBox_17.Text = "17"
        Me.TextBox_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_17.WordWrap = False
        '
        'TextBox_18
        '
        Me.TextBox_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_18.Location = New System.Drawing.Point(936, 0)
        Me.TextBox_18.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_18.Name = "TextBox_18"
        Me.TextBox_18.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_18.TabIndex = 20
        Me.TextBox_18.Text = "18"
        Me.TextBox_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_18.WordWrap = False
        '
        'TextBox_19
        '
        Me.TextBox_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_19.Location = New System.Drawing.Point(988, 0)
        Me.TextBox_19.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_19.Name = "TextBox_19"
        Me.TextBox_19.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_19.TabIndex = 21
        Me.TextBox_19.Text = "19"
        Me.TextBox_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_19.WordWrap = False
        '
        'TextBox_20
        '
        Me.TextBox_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_20.Location = New System.Drawing.Point(1040, 0)
        Me.TextBox_20.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_20.Name = "TextBox_20"
        Me.TextBox_20.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_20.TabIndex = 22
        Me.TextBox_20.Text = "20"
        Me.TextBox_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_20.WordWrap = False
        '
        'TextBox_21
        '
        Me.TextBox_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_21.Location = New System.Drawing.Point(1092, 0)
        Me.TextBox_21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_21.Name = "TextBox_21"
        Me.TextBox_21.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_21.TabIndex = 23
        Me.TextBox_21.Text = "21"
        Me.TextBox_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_21.WordWrap = False
        '
        'TextBox_22
        '
        Me.TextBox_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_22.Location = New System.Drawing.Point(1144, 0)
        Me.TextBox_22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_22.Name = "TextBox_22"
        Me.TextBox_22.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_22.TabIndex = 24
        Me.TextBox_22.Text = "22"
        Me.TextBox_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_22.WordWrap = False
        '
        'TextBox_23
        '
        Me.TextBox_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_23.Location = New System.Drawing.Point(1196, 0)
        Me.TextBox_23.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_23.Name = "TextBox_23"
        Me.TextBox_23.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_23.TabIndex = 25
        Me.TextBox_23.Text = "23"
        Me.TextBox_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_23.WordWrap = False
        '
        'TextBox_24
        '
        Me.TextBox_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_24.Location = New System.Drawing.Point(1248, 0)
        Me.TextBox_24.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_24.Name = "TextBox_24"
        Me.TextBox_24.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_24.TabIndex = 26
        Me.TextBox_24.Text = "24"
        Me.TextBox_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_24.WordWrap = False
        '
        'TextBox_25
        '
        Me.TextBox_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_25.Location = New System.Drawing.Point(1300, 0)
        Me.TextBox_25.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_25.Name = "TextBox_25"
        Me.TextBox_25.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_25.TabIndex = 27
        Me.TextBox_25.Text = "25"
        Me.TextBox_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_25.WordWrap = False
        '
        'TextBox_26
        '
        Me.TextBox_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_26.Location = New System.Drawing.Point(1352, 0)
        Me.TextBox_26.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_26.Name = "TextBox_26"
        Me.TextBox_26.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_26.TabIndex = 28
        Me.TextBox_26.Text = "26"
        Me.TextBox_26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_26.WordWrap = False
        '
        'TextBox_27
        '
        Me.TextBox_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_27.Location = New System.Drawing.Point(1404, 0)
        Me.TextBox_27.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_27.Name = "TextBox_27"
        Me.TextBox_27.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_27.TabIndex = 29
        Me.TextBox_27.Text = "27"
        Me.TextBox_27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_27.WordWrap = False
        '
        'TextBox_28
        '
        Me.TextBox_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_28.Location = New System.Drawing.Point(1456, 0)
        Me.TextBox_28.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_28.Name = "TextBox_28"
        Me.TextBox_28.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_28.TabIndex = 30
        Me.TextBox_28.Text = "28"
        Me.TextBox_28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_28.WordWrap = False
        '
        'TextBox_29
        '
        Me.TextBox_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_29.Location = New System.Drawing.Point(1508, 0)
        Me.TextBox_29.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_29.Name = "TextBox_29"
        Me.TextBox_29.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_29.TabIndex = 31
        Me.TextBox_29.Text = "29"
        Me.TextBox_29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_29.WordWrap = False
        '
        'TextBox_30
        '
        Me.TextBox_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_30.Location = New System.Drawing.Point(1560, 0)
        Me.TextBox_30.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_30.Name = "TextBox_30"
        Me.TextBox_30.Size = New System.Drawing.Size(52, 21)
        Me.TextBox_30.TabIndex = 32
        Me.TextBox_30.Text = "30"
        Me.TextBox_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_30.WordWrap = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_0)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_1)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_2)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_3)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_4)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_5)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_6)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_7)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_8)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_9)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_10)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_11)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_12)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_13)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_14)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_15)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_16)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_17)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_18)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_19)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_20)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_21)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_22)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_23)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_24)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_25)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_26)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_27)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_28)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_29)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_30)
        Me.FlowLayoutPanel2.Controls.Add(Me.TextBoxShowChar_31)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(2, 24)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(1664, 35)
        Me.FlowLayoutPanel2.TabIndex = 5
        '
        'TextBoxShowChar_0
        '
        Me.TextBoxShowChar_0.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_0.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxShowChar_0.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_0.MaxLength = 1
        Me.TextBoxShowChar_0.Name = "TextBoxShowChar_0"
        Me.TextBoxShowChar_0.ReadOnly = True
        Me.TextBoxShowChar_0.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_0.TabIndex = 236
        Me.TextBoxShowChar_0.Text = "0"
        Me.TextBoxShowChar_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_0.WordWrap = False
        '
        'TextBoxShowChar_1
        '
        Me.TextBoxShowChar_1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_1.Location = New System.Drawing.Point(52, 0)
        Me.TextBoxShowChar_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_1.MaxLength = 1
        Me.TextBoxShowChar_1.Name = "TextBoxShowChar_1"
        Me.TextBoxShowChar_1.ReadOnly = True
        Me.TextBoxShowChar_1.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_1.TabIndex = 235
        Me.TextBoxShowChar_1.Text = "0"
        Me.TextBoxShowChar_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_1.WordWrap = False
        '
        'TextBoxShowChar_2
        '
        Me.TextBoxShowChar_2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_2.Location = New System.Drawing.Point(104, 0)
        Me.TextBoxShowChar_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_2.MaxLength = 1
        Me.TextBoxShowChar_2.Name = "TextBoxShowChar_2"
        Me.TextBoxShowChar_2.ReadOnly = True
        Me.TextBoxShowChar_2.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_2.TabIndex = 234
        Me.TextBoxShowChar_2.Text = "0"
        Me.TextBoxShowChar_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_2.WordWrap = False
        '
        'TextBoxShowChar_3
        '
        Me.TextBoxShowChar_3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_3.Location = New System.Drawing.Point(156, 0)
        Me.TextBoxShowChar_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_3.MaxLength = 1
        Me.TextBoxShowChar_3.Name = "TextBoxShowChar_3"
        Me.TextBoxShowChar_3.ReadOnly = True
        Me.TextBoxShowChar_3.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_3.TabIndex = 233
        Me.TextBoxShowChar_3.Text = "0"
        Me.TextBoxShowChar_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_3.WordWrap = False
        '
        'TextBoxShowChar_4
        '
        Me.TextBoxShowChar_4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_4.Location = New System.Drawing.Point(208, 0)
        Me.TextBoxShowChar_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_4.MaxLength = 1
        Me.TextBoxShowChar_4.Name = "TextBoxShowChar_4"
        Me.TextBoxShowChar_4.ReadOnly = True
        Me.TextBoxShowChar_4.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_4.TabIndex = 232
        Me.TextBoxShowChar_4.Text = "0"
        Me.TextBoxShowChar_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_4.WordWrap = False
        '
        'TextBoxShowChar_5
        '
        Me.TextBoxShowChar_5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_5.Location = New System.Drawing.Point(260, 0)
        Me.TextBoxShowChar_5.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_5.MaxLength = 1
        Me.TextBoxShowChar_5.Name = "TextBoxShowChar_5"
        Me.TextBoxShowChar_5.ReadOnly = True
        Me.TextBoxShowChar_5.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_5.TabIndex = 231
        Me.TextBoxShowChar_5.Text = "0"
        Me.TextBoxShowChar_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_5.WordWrap = False
        '
        'TextBoxShowChar_6
        '
        Me.TextBoxShowChar_6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_6.Location = New System.Drawing.Point(312, 0)
        Me.TextBoxShowChar_6.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_6.MaxLength = 1
        Me.TextBoxShowChar_6.Name = "TextBoxShowChar_6"
        Me.TextBoxShowChar_6.ReadOnly = True
        Me.TextBoxShowChar_6.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_6.TabIndex = 230
        Me.TextBoxShowChar_6.Text = "0"
        Me.TextBoxShowChar_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_6.WordWrap = False
        '
        'TextBoxShowChar_7
        '
        Me.TextBoxShowChar_7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_7.Location = New System.Drawing.Point(364, 0)
        Me.TextBoxShowChar_7.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_7.MaxLength = 1
        Me.TextBoxShowChar_7.Name = "TextBoxShowChar_7"
        Me.TextBoxShowChar_7.ReadOnly = True
        Me.TextBoxShowChar_7.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_7.TabIndex = 229
        Me.TextBoxShowChar_7.Text = "0"
        Me.TextBoxShowChar_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_7.WordWrap = False
        '
        'TextBoxShowChar_8
        '
        Me.TextBoxShowChar_8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_8.Location = New System.Drawing.Point(416, 0)
        Me.TextBoxShowChar_8.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_8.MaxLength = 1
        Me.TextBoxShowChar_8.Name = "TextBoxShowChar_8"
        Me.TextBoxShowChar_8.ReadOnly = True
        Me.TextBoxShowChar_8.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_8.TabIndex = 228
        Me.TextBoxShowChar_8.Text = "0"
        Me.TextBoxShowChar_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_8.WordWrap = False
        '
        'TextBoxShowChar_9
        '
        Me.TextBoxShowChar_9.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_9.Location = New System.Drawing.Point(468, 0)
        Me.TextBoxShowChar_9.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_9.MaxLength = 1
        Me.TextBoxShowChar_9.Name = "TextBoxShowChar_9"
        Me.TextBoxShowChar_9.ReadOnly = True
        Me.TextBoxShowChar_9.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_9.TabIndex = 227
        Me.TextBoxShowChar_9.Text = "0"
        Me.TextBoxShowChar_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_9.WordWrap = False
        '
        'TextBoxShowChar_10
        '
        Me.TextBoxShowChar_10.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_10.Location = New System.Drawing.Point(520, 0)
        Me.TextBoxShowChar_10.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_10.MaxLength = 1
        Me.TextBoxShowChar_10.Name = "TextBoxShowChar_10"
        Me.TextBoxShowChar_10.ReadOnly = True
        Me.TextBoxShowChar_10.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_10.TabIndex = 226
        Me.TextBoxShowChar_10.Text = "0"
        Me.TextBoxShowChar_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_10.WordWrap = False
        '
        'TextBoxShowChar_11
        '
        Me.TextBoxShowChar_11.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_11.Location = New System.Drawing.Point(572, 0)
        Me.TextBoxShowChar_11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_11.MaxLength = 1
        Me.TextBoxShowChar_11.Name = "TextBoxShowChar_11"
        Me.TextBoxShowChar_11.ReadOnly = True
        Me.TextBoxShowChar_11.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_11.TabIndex = 225
        Me.TextBoxShowChar_11.Text = "0"
        Me.TextBoxShowChar_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_11.WordWrap = False
        '
        'TextBoxShowChar_12
        '
        Me.TextBoxShowChar_12.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_12.Location = New System.Drawing.Point(624, 0)
        Me.TextBoxShowChar_12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_12.MaxLength = 1
        Me.TextBoxShowChar_12.Name = "TextBoxShowChar_12"
        Me.TextBoxShowChar_12.ReadOnly = True
        Me.TextBoxShowChar_12.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_12.TabIndex = 224
        Me.TextBoxShowChar_12.Text = "0"
        Me.TextBoxShowChar_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_12.WordWrap = False
        '
        'TextBoxShowChar_13
        '
        Me.TextBoxShowChar_13.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_13.Location = New System.Drawing.Point(676, 0)
        Me.TextBoxShowChar_13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_13.MaxLength = 1
        Me.TextBoxShowChar_13.Name = "TextBoxShowChar_13"
        Me.TextBoxShowChar_13.ReadOnly = True
        Me.TextBoxShowChar_13.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_13.TabIndex = 223
        Me.TextBoxShowChar_13.Text = "0"
        Me.TextBoxShowChar_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_13.WordWrap = False
        '
        'TextBoxShowChar_14
        '
        Me.TextBoxShowChar_14.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_14.Location = New System.Drawing.Point(728, 0)
        Me.TextBoxShowChar_14.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_14.MaxLength = 1
        Me.TextBoxShowChar_14.Name = "TextBoxShowChar_14"
        Me.TextBoxShowChar_14.ReadOnly = True
        Me.TextBoxShowChar_14.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_14.TabIndex = 222
        Me.TextBoxShowChar_14.Text = "0"
        Me.TextBoxShowChar_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_14.WordWrap = False
        '
        'TextBoxShowChar_15
        '
        Me.TextBoxShowChar_15.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_15.Location = New System.Drawing.Point(780, 0)
        Me.TextBoxShowChar_15.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_15.MaxLength = 1
        Me.TextBoxShowChar_15.Name = "TextBoxShowChar_15"
        Me.TextBoxShowChar_15.ReadOnly = True
        Me.TextBoxShowChar_15.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_15.TabIndex = 221
        Me.TextBoxShowChar_15.Text = "0"
        Me.TextBoxShowChar_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_15.WordWrap = False
        '
        'TextBoxShowChar_16
        '
        Me.TextBoxShowChar_16.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_16.Location = New System.Drawing.Point(832, 0)
        Me.TextBoxShowChar_16.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_16.MaxLength = 1
        Me.TextBoxShowChar_16.Name = "TextBoxShowChar_16"
        Me.TextBoxShowChar_16.ReadOnly = True
        Me.TextBoxShowChar_16.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_16.TabIndex = 220
        Me.TextBoxShowChar_16.Text = "0"
        Me.TextBoxShowChar_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_16.WordWrap = False
        '
        'TextBoxShowChar_17
        '
        Me.TextBoxShowChar_17.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_17.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_17.Location = New System.Drawing.Point(884, 0)
        Me.TextBoxShowChar_17.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_17.MaxLength = 1
        Me.TextBoxShowChar_17.Name = "TextBoxShowChar_17"
        Me.TextBoxShowChar_17.ReadOnly = True
        Me.TextBoxShowChar_17.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_17.TabIndex = 219
        Me.TextBoxShowChar_17.Text = "0"
        Me.TextBoxShowChar_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_17.WordWrap = False
        '
        'TextBoxShowChar_18
        '
        Me.TextBoxShowChar_18.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_18.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_18.Location = New System.Drawing.Point(936, 0)
        Me.TextBoxShowChar_18.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_18.MaxLength = 1
        Me.TextBoxShowChar_18.Name = "TextBoxShowChar_18"
        Me.TextBoxShowChar_18.ReadOnly = True
        Me.TextBoxShowChar_18.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_18.TabIndex = 218
        Me.TextBoxShowChar_18.Text = "0"
        Me.TextBoxShowChar_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_18.WordWrap = False
        '
        'TextBoxShowChar_19
        '
        Me.TextBoxShowChar_19.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_19.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_19.Location = New System.Drawing.Point(988, 0)
        Me.TextBoxShowChar_19.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_19.MaxLength = 1
        Me.TextBoxShowChar_19.Name = "TextBoxShowChar_19"
        Me.TextBoxShowChar_19.ReadOnly = True
        Me.TextBoxShowChar_19.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_19.TabIndex = 217
        Me.TextBoxShowChar_19.Text = "0"
        Me.TextBoxShowChar_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_19.WordWrap = False
        '
        'TextBoxShowChar_20
        '
        Me.TextBoxShowChar_20.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_20.Location = New System.Drawing.Point(1040, 0)
        Me.TextBoxShowChar_20.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_20.MaxLength = 1
        Me.TextBoxShowChar_20.Name = "TextBoxShowChar_20"
        Me.TextBoxShowChar_20.ReadOnly = True
        Me.TextBoxShowChar_20.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_20.TabIndex = 216
        Me.TextBoxShowChar_20.Text = "0"
        Me.TextBoxShowChar_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_20.WordWrap = False
        '
        'TextBoxShowChar_21
        '
        Me.TextBoxShowChar_21.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_21.Location = New System.Drawing.Point(1092, 0)
        Me.TextBoxShowChar_21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_21.MaxLength = 1
        Me.TextBoxShowChar_21.Name = "TextBoxShowChar_21"
        Me.TextBoxShowChar_21.ReadOnly = True
        Me.TextBoxShowChar_21.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_21.TabIndex = 215
        Me.TextBoxShowChar_21.Text = "0"
        Me.TextBoxShowChar_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_21.WordWrap = False
        '
        'TextBoxShowChar_22
        '
        Me.TextBoxShowChar_22.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_22.Location = New System.Drawing.Point(1144, 0)
        Me.TextBoxShowChar_22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_22.MaxLength = 1
        Me.TextBoxShowChar_22.Name = "TextBoxShowChar_22"
        Me.TextBoxShowChar_22.ReadOnly = True
        Me.TextBoxShowChar_22.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_22.TabIndex = 214
        Me.TextBoxShowChar_22.Text = "0"
        Me.TextBoxShowChar_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_22.WordWrap = False
        '
        'TextBoxShowChar_23
        '
        Me.TextBoxShowChar_23.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_23.Location = New System.Drawing.Point(1196, 0)
        Me.TextBoxShowChar_23.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_23.MaxLength = 1
        Me.TextBoxShowChar_23.Name = "TextBoxShowChar_23"
        Me.TextBoxShowChar_23.ReadOnly = True
        Me.TextBoxShowChar_23.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_23.TabIndex = 213
        Me.TextBoxShowChar_23.Text = "0"
        Me.TextBoxShowChar_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_23.WordWrap = False
        '
        'TextBoxShowChar_24
        '
        Me.TextBoxShowChar_24.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_24.Location = New System.Drawing.Point(1248, 0)
        Me.TextBoxShowChar_24.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_24.MaxLength = 1
        Me.TextBoxShowChar_24.Name = "TextBoxShowChar_24"
        Me.TextBoxShowChar_24.ReadOnly = True
        Me.TextBoxShowChar_24.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_24.TabIndex = 212
        Me.TextBoxShowChar_24.Text = "0"
        Me.TextBoxShowChar_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_24.WordWrap = False
        '
        'TextBoxShowChar_25
        '
        Me.TextBoxShowChar_25.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_25.Location = New System.Drawing.Point(1300, 0)
        Me.TextBoxShowChar_25.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_25.MaxLength = 1
        Me.TextBoxShowChar_25.Name = "TextBoxShowChar_25"
        Me.TextBoxShowChar_25.ReadOnly = True
        Me.TextBoxShowChar_25.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_25.TabIndex = 211
        Me.TextBoxShowChar_25.Text = "0"
        Me.TextBoxShowChar_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_25.WordWrap = False
        '
        'TextBoxShowChar_26
        '
        Me.TextBoxShowChar_26.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_26.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_26.Location = New System.Drawing.Point(1352, 0)
        Me.TextBoxShowChar_26.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_26.MaxLength = 1
        Me.TextBoxShowChar_26.Name = "TextBoxShowChar_26"
        Me.TextBoxShowChar_26.ReadOnly = True
        Me.TextBoxShowChar_26.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_26.TabIndex = 210
        Me.TextBoxShowChar_26.Text = "0"
        Me.TextBoxShowChar_26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_26.WordWrap = False
        '
        'TextBoxShowChar_27
        '
        Me.TextBoxShowChar_27.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_27.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_27.Location = New System.Drawing.Point(1404, 0)
        Me.TextBoxShowChar_27.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_27.MaxLength = 1
        Me.TextBoxShowChar_27.Name = "TextBoxShowChar_27"
        Me.TextBoxShowChar_27.ReadOnly = True
        Me.TextBoxShowChar_27.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_27.TabIndex = 209
        Me.TextBoxShowChar_27.Text = "0"
        Me.TextBoxShowChar_27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_27.WordWrap = False
        '
        'TextBoxShowChar_28
        '
        Me.TextBoxShowChar_28.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_28.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_28.Location = New System.Drawing.Point(1456, 0)
        Me.TextBoxShowChar_28.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_28.MaxLength = 1
        Me.TextBoxShowChar_28.Name = "TextBoxShowChar_28"
        Me.TextBoxShowChar_28.ReadOnly = True
        Me.TextBoxShowChar_28.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_28.TabIndex = 208
        Me.TextBoxShowChar_28.Text = "0"
        Me.TextBoxShowChar_28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_28.WordWrap = False
        '
        'TextBoxShowChar_29
        '
        Me.TextBoxShowChar_29.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_29.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_29.Location = New System.Drawing.Point(1508, 0)
        Me.TextBoxShowChar_29.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_29.MaxLength = 1
        Me.TextBoxShowChar_29.Name = "TextBoxShowChar_29"
        Me.TextBoxShowChar_29.ReadOnly = True
        Me.TextBoxShowChar_29.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_29.TabIndex = 207
        Me.TextBoxShowChar_29.Text = "0"
        Me.TextBoxShowChar_29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_29.WordWrap = False
        '
        'TextBoxShowChar_30
        '
        Me.TextBoxShowChar_30.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_30.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_30.Location = New System.Drawing.Point(1560, 0)
        Me.TextBoxShowChar_30.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_30.MaxLength = 1
        Me.TextBoxShowChar_30.Name = "TextBoxShowChar_30"
        Me.TextBoxShowChar_30.ReadOnly = True
        Me.TextBoxShowChar_30.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_30.TabIndex = 206
        Me.TextBoxShowChar_30.Text = "0"
        Me.TextBoxShowChar_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_30.WordWrap = False
        '
        'TextBoxShowChar_31
        '
        Me.TextBoxShowChar_31.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxShowChar_31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowChar_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxShowChar_31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxShowChar_31.Location = New System.Drawing.Point(1612, 0)
        Me.TextBoxShowChar_31.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowChar_31.MaxLength = 1
        Me.TextBoxShowChar_31.Name = "TextBoxShowChar_31"
        Me.TextBoxShowChar_31.ReadOnly = True
        Me.TextBoxShowChar_31.Size = New System.Drawing.Size(52, 35)
        Me.TextBoxShowChar_31.TabIndex = 205
        Me.TextBoxShowChar_31.Text = "0"
        Me.TextBoxShowChar_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowChar_31.WordWrap = False
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 30
        Me.HScrollBar1.Location = New System.Drawing.Point(1172, 64)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(494, 18)
        Me.HScrollBar1.TabIndex = 6
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(1670, 0)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(18, 82)
        Me.VScrollBar1.TabIndex = 8
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(1648, 208)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(40, 24)
        Me.BtnBack.TabIndex = 9
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Location = New System.Drawing.Point(1558, 208)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(40, 24)
        Me.BtnRefresh.TabIndex = 10
        Me.BtnRefresh.Text = "刷新"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'TextBoxLeft
        '
        Me.TextBoxLeft.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLeft.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxLeft.ForeColor = System.Drawing.Color.White
        Me.TextBoxLeft.Location = New System.Drawing.Point(2, 2)
        Me.TextBoxLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxLeft.Name = "TextBoxLeft"
        Me.TextBoxLeft.ReadOnly = True
        Me.TextBoxLeft.Size = New System.Drawing.Size(26, 21)
        Me.TextBoxLeft.TabIndex = 11
        Me.TextBoxLeft.Text = "0"
        Me.TextBoxLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxLeft, "当前行的显示区域的起始位置")
        Me.TextBoxLeft.WordWrap = False
        '
        'TextBoxRight
        '
        Me.TextBoxRight.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRight.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxRight.ForeColor = System.Drawing.Color.White
        Me.TextBoxRight.Location = New System.Drawing.Point(1640, 2)
        Me.TextBoxRight.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxRight.Name = "TextBoxRight"
        Me.TextBoxRight.ReadOnly = True
        Me.TextBoxRight.Size = New System.Drawing.Size(26, 21)
        Me.TextBoxRight.TabIndex = 12
        Me.TextBoxRight.Text = "0"
        Me.TextBoxRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBoxRight, "当前行的长度(字符总数)")
        Me.TextBoxRight.WordWrap = False
        '
        'TextBoxCharPair
        '
        Me.TextBoxCharPair.Location = New System.Drawing.Point(1174, 112)
        Me.TextBoxCharPair.MaxLength = 0
        Me.TextBoxCharPair.Multiline = True
        Me.TextBoxCharPair.Name = "TextBoxCharPair"
        Me.TextBoxCharPair.ReadOnly = True
        Me.TextBoxCharPair.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxCharPair.Size = New System.Drawing.Size(86, 120)
        Me.TextBoxCharPair.TabIndex = 129
        Me.TextBoxCharPair.WordWrap = False
        '
        'RichTextBoxForDist
        '
        Me.RichTextBoxForDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBoxForDist.HideSelection = False
        Me.RichTextBoxForDist.Location = New System.Drawing.Point(2, 60)
        Me.RichTextBoxForDist.MaxLength = 0
        Me.RichTextBoxForDist.Name = "RichTextBoxForDist"
        Me.RichTextBoxForDist.ReadOnly = True
        Me.RichTextBoxForDist.Size = New System.Drawing.Size(1168, 172)
        Me.RichTextBoxForDist.TabIndex = 131
        Me.RichTextBoxForDist.Text = ""
        Me.RichTextBoxForDist.WordWrap = False
        '
        'TextBoxSpaceCharCombo
        '
        Me.TextBoxSpaceCharCombo.Location = New System.Drawing.Point(1264, 112)
        Me.TextBoxSpaceCharCombo.MaxLength = 0
        Me.TextBoxSpaceCharCombo.Multiline = True
        Me.TextBoxSpaceCharCombo.Name = "TextBoxSpaceCharCombo"
        Me.TextBoxSpaceCharCombo.ReadOnly = True
        Me.TextBoxSpaceCharCombo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxSpaceCharCombo.Size = New System.Drawing.Size(86, 120)
        Me.TextBoxSpaceCharCombo.TabIndex = 132
        Me.TextBoxSpaceCharCombo.WordWrap = False
        '
        'CheckBoxUseVarSpaceChar
        '
        Me.CheckBoxUseVarSpaceChar.AutoSize = True
        Me.CheckBoxUseVarSpaceChar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseVarSpaceChar.Location = New System.Drawing.Point(1530, 90)
        Me.CheckBoxUseVarSpaceChar.Name = "CheckBoxUseVarSpaceChar"
        Me.CheckBoxUseVarSpaceChar.Size = New System.Drawing.Size(93, 16)
        Me.CheckBoxUseVarSpaceChar.TabIndex = 135
        Me.CheckBoxUseVarSpaceChar.Text = "启用空格组合"
        Me.ToolTip1.SetToolTip(Me.CheckBoxUseVarSpaceChar, "空格组合，指的是由空格左右两侧的字符，跨越空格组成的字符对")
        Me.CheckBoxUseVarSpaceChar.UseVisualStyleBackColor = True
        '
        'TextBoxComboChar_0
        '
        Me.TextBoxComboChar_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_0.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_0.Location = New System.Drawing.Point(28, 212)
        Me.TextBoxComboChar_0.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_0.Name = "TextBoxComboChar_0"
        Me.TextBoxComboChar_0.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_0.TabIndex = 136
        Me.TextBoxComboChar_0.Text = "0"
        Me.TextBoxComboChar_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_0.WordWrap = False
        '
        'TextBoxComboChar_1
        '
        Me.TextBoxComboChar_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_1.Location = New System.Drawing.Point(80, 212)
        Me.TextBoxComboChar_1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_1.Name = "TextBoxComboChar_1"
        Me.TextBoxComboChar_1.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_1.TabIndex = 137
        Me.TextBoxComboChar_1.Text = "1"
        Me.TextBoxComboChar_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_1.WordWrap = False
        '
        'TextBoxComboChar_2
        '
        Me.TextBoxComboChar_2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_2.Location = New System.Drawing.Point(132, 212)
        Me.TextBoxComboChar_2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_2.Name = "TextBoxComboChar_2"
        Me.TextBoxComboChar_2.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_2.TabIndex = 138
        Me.TextBoxComboChar_2.Text = "2"
        Me.TextBoxComboChar_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_2.WordWrap = False
        '
        'TextBoxComboChar_3
        '
        Me.TextBoxComboChar_3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_3.Location = New System.Drawing.Point(184, 212)
        Me.TextBoxComboChar_3.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_3.Name = "TextBoxComboChar_3"
        Me.TextBoxComboChar_3.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_3.TabIndex = 139
        Me.TextBoxComboChar_3.Text = "3"
        Me.TextBoxComboChar_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_3.WordWrap = False
        '
        'TextBoxComboChar_4
        '
        Me.TextBoxComboChar_4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_4.Location = New System.Drawing.Point(236, 212)
        Me.TextBoxComboChar_4.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_4.Name = "TextBoxComboChar_4"
        Me.TextBoxComboChar_4.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_4.TabIndex = 140
        Me.TextBoxComboChar_4.Text = "4"
        Me.TextBoxComboChar_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_4.WordWrap = False
        '
        'TextBoxComboChar_5
        '
        Me.TextBoxComboChar_5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_5.Location = New System.Drawing.Point(288, 212)
        Me.TextBoxComboChar_5.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_5.Name = "TextBoxComboChar_5"
        Me.TextBoxComboChar_5.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_5.TabIndex = 141
        Me.TextBoxComboChar_5.Text = "5"
        Me.TextBoxComboChar_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_5.WordWrap = False
        '
        'TextBoxComboChar_6
        '
        Me.TextBoxComboChar_6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_6.Location = New System.Drawing.Point(340, 212)
        Me.TextBoxComboChar_6.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_6.Name = "TextBoxComboChar_6"
        Me.TextBoxComboChar_6.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_6.TabIndex = 142
        Me.TextBoxComboChar_6.Text = "6"
        Me.TextBoxComboChar_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_6.WordWrap = False
        '
        'TextBoxComboChar_7
        '
        Me.TextBoxComboChar_7.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_7.Location = New System.Drawing.Point(392, 212)
        Me.TextBoxComboChar_7.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_7.Name = "TextBoxComboChar_7"
        Me.TextBoxComboChar_7.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_7.TabIndex = 143
        Me.TextBoxComboChar_7.Text = "7"
        Me.TextBoxComboChar_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_7.WordWrap = False
        '
        'TextBoxComboChar_8
        '
        Me.TextBoxComboChar_8.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_8.Location = New System.Drawing.Point(444, 212)
        Me.TextBoxComboChar_8.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_8.Name = "TextBoxComboChar_8"
        Me.TextBoxComboChar_8.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_8.TabIndex = 144
        Me.TextBoxComboChar_8.Text = "8"
        Me.TextBoxComboChar_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_8.WordWrap = False
        '
        'TextBoxComboChar_9
        '
        Me.TextBoxComboChar_9.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_9.Location = New System.Drawing.Point(496, 212)
        Me.TextBoxComboChar_9.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_9.Name = "TextBoxComboChar_9"
        Me.TextBoxComboChar_9.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_9.TabIndex = 145
        Me.TextBoxComboChar_9.Text = "9"
        Me.TextBoxComboChar_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_9.WordWrap = False
        '
        'TextBoxComboChar_10
        '
        Me.TextBoxComboChar_10.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_10.Location = New System.Drawing.Point(548, 212)
        Me.TextBoxComboChar_10.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_10.Name = "TextBoxComboChar_10"
        Me.TextBoxComboChar_10.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_10.TabIndex = 146
        Me.TextBoxComboChar_10.Text = "10"
        Me.TextBoxComboChar_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_10.WordWrap = False
        '
        'TextBoxComboChar_11
        '
        Me.TextBoxComboChar_11.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_11.Location = New System.Drawing.Point(600, 212)
        Me.TextBoxComboChar_11.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_11.Name = "TextBoxComboChar_11"
        Me.TextBoxComboChar_11.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_11.TabIndex = 147
        Me.TextBoxComboChar_11.Text = "11"
        Me.TextBoxComboChar_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_11.WordWrap = False
        '
        'TextBoxComboChar_12
        '
        Me.TextBoxComboChar_12.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_12.Location = New System.Drawing.Point(652, 212)
        Me.TextBoxComboChar_12.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_12.Name = "TextBoxComboChar_12"
        Me.TextBoxComboChar_12.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_12.TabIndex = 148
        Me.TextBoxComboChar_12.Text = "12"
        Me.TextBoxComboChar_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_12.WordWrap = False
        '
        'TextBoxComboChar_13
        '
        Me.TextBoxComboChar_13.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_13.Location = New System.Drawing.Point(704, 212)
        Me.TextBoxComboChar_13.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_13.Name = "TextBoxComboChar_13"
        Me.TextBoxComboChar_13.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_13.TabIndex = 149
        Me.TextBoxComboChar_13.Text = "13"
        Me.TextBoxComboChar_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_13.WordWrap = False
        '
        'TextBoxComboChar_14
        '
        Me.TextBoxComboChar_14.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_14.Location = New System.Drawing.Point(756, 212)
        Me.TextBoxComboChar_14.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_14.Name = "TextBoxComboChar_14"
        Me.TextBoxComboChar_14.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_14.TabIndex = 150
        Me.TextBoxComboChar_14.Text = "14"
        Me.TextBoxComboChar_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_14.WordWrap = False
        '
        'TextBoxComboChar_15
        '
        Me.TextBoxComboChar_15.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_15.Location = New System.Drawing.Point(808, 212)
        Me.TextBoxComboChar_15.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_15.Name = "TextBoxComboChar_15"
        Me.TextBoxComboChar_15.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_15.TabIndex = 151
        Me.TextBoxComboChar_15.Text = "15"
        Me.TextBoxComboChar_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_15.WordWrap = False
        '
        'TextBoxComboChar_16
        '
        Me.TextBoxComboChar_16.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_16.Location = New System.Drawing.Point(860, 212)
        Me.TextBoxComboChar_16.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_16.Name = "TextBoxComboChar_16"
        Me.TextBoxComboChar_16.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_16.TabIndex = 152
        Me.TextBoxComboChar_16.Text = "16"
        Me.TextBoxComboChar_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_16.WordWrap = False
        '
        'TextBoxComboChar_17
        '
        Me.TextBoxComboChar_17.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_17.Location = New System.Drawing.Point(912, 212)
        Me.TextBoxComboChar_17.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_17.Name = "TextBoxComboChar_17"
        Me.TextBoxComboChar_17.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_17.TabIndex = 153
        Me.TextBoxComboChar_17.Text = "17"
        Me.TextBoxComboChar_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_17.WordWrap = False
        '
        'TextBoxComboChar_18
        '
        Me.TextBoxComboChar_18.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_18.Location = New System.Drawing.Point(964, 212)
        Me.TextBoxComboChar_18.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_18.Name = "TextBoxComboChar_18"
        Me.TextBoxComboChar_18.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_18.TabIndex = 154
        Me.TextBoxComboChar_18.Text = "18"
        Me.TextBoxComboChar_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_18.WordWrap = False
        '
        'TextBoxComboChar_19
        '
        Me.TextBoxComboChar_19.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_19.Location = New System.Drawing.Point(1016, 212)
        Me.TextBoxComboChar_19.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_19.Name = "TextBoxComboChar_19"
        Me.TextBoxComboChar_19.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_19.TabIndex = 155
        Me.TextBoxComboChar_19.Text = "19"
        Me.TextBoxComboChar_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_19.WordWrap = False
        '
        'TextBoxComboChar_20
        '
        Me.TextBoxComboChar_20.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_20.Location = New System.Drawing.Point(1068, 212)
        Me.TextBoxComboChar_20.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_20.Name = "TextBoxComboChar_20"
        Me.TextBoxComboChar_20.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_20.TabIndex = 156
        Me.TextBoxComboChar_20.Text = "20"
        Me.TextBoxComboChar_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_20.WordWrap = False
        '
        'TextBoxComboChar_21
        '
        Me.TextBoxComboChar_21.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_21.Location = New System.Drawing.Point(1120, 212)
        Me.TextBoxComboChar_21.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_21.Name = "TextBoxComboChar_21"
        Me.TextBoxComboChar_21.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_21.TabIndex = 157
        Me.TextBoxComboChar_21.Text = "21"
        Me.TextBoxComboChar_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_21.WordWrap = False
        '
        'TextBoxComboChar_22
        '
        Me.TextBoxComboChar_22.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_22.Location = New System.Drawing.Point(1172, 212)
        Me.TextBoxComboChar_22.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_22.Name = "TextBoxComboChar_22"
        Me.TextBoxComboChar_22.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_22.TabIndex = 158
        Me.TextBoxComboChar_22.Text = "22"
        Me.TextBoxComboChar_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_22.WordWrap = False
        '
        'LabelShowCharPair
        '
        Me.LabelShowCharPair.AutoSize = True
        Me.LabelShowCharPair.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowCharPair.Location = New System.Drawing.Point(1176, 92)
        Me.LabelShowCharPair.Name = "LabelShowCharPair"
        Me.LabelShowCharPair.Size = New System.Drawing.Size(41, 12)
        Me.LabelShowCharPair.TabIndex = 159
        Me.LabelShowCharPair.Text = "字符对"
        '
        'LabelShowCombSpacePair
        '
        Me.LabelShowCombSpacePair.AutoSize = True
        Me.LabelShowCombSpacePair.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelShowCombSpacePair.Location = New System.Drawing.Point(1266, 92)
        Me.LabelShowCombSpacePair.Name = "LabelShowCombSpacePair"
        Me.LabelShowCombSpacePair.Size = New System.Drawing.Size(53, 12)
        Me.LabelShowCombSpacePair.TabIndex = 160
        Me.LabelShowCombSpacePair.Text = "空格组合"
        '
        'TextBoxShowSpaceFlag1
        '
        Me.TextBoxShowSpaceFlag1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowSpaceFlag1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxShowSpaceFlag1.Location = New System.Drawing.Point(28, 208)
        Me.TextBoxShowSpaceFlag1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowSpaceFlag1.Name = "TextBoxShowSpaceFlag1"
        Me.TextBoxShowSpaceFlag1.ReadOnly = True
        Me.TextBoxShowSpaceFlag1.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxShowSpaceFlag1.TabIndex = 163
        Me.TextBoxShowSpaceFlag1.Text = "<---"
        Me.TextBoxShowSpaceFlag1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowSpaceFlag1.WordWrap = False
        '
        'TextBoxShowSpaceFlag2
        '
        Me.TextBoxShowSpaceFlag2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowSpaceFlag2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxShowSpaceFlag2.Location = New System.Drawing.Point(1588, 80)
        Me.TextBoxShowSpaceFlag2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxShowSpaceFlag2.Name = "TextBoxShowSpaceFlag2"
        Me.TextBoxShowSpaceFlag2.ReadOnly = True
        Me.TextBoxShowSpaceFlag2.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxShowSpaceFlag2.TabIndex = 166
        Me.TextBoxShowSpaceFlag2.Text = "--->"
        Me.TextBoxShowSpaceFlag2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShowSpaceFlag2.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(1640, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "说明"
        '
        'LabelIn
        '
        Me.LabelIn.AutoSize = True
        Me.LabelIn.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelIn.Location = New System.Drawing.Point(1536, 168)
        Me.LabelIn.Name = "LabelIn"
        Me.LabelIn.Size = New System.Drawing.Size(29, 12)
        Me.LabelIn.TabIndex = 172
        Me.LabelIn.Text = "导入"
        '
        'LabelOut
        '
        Me.LabelOut.AutoSize = True
        Me.LabelOut.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOut.Location = New System.Drawing.Point(1500, 168)
        Me.LabelOut.Name = "LabelOut"
        Me.LabelOut.Size = New System.Drawing.Size(29, 12)
        Me.LabelOut.TabIndex = 171
        Me.LabelOut.Text = "导出"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1358, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "处理字符对："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClearCharPair
        '
        Me.LabelClearCharPair.AutoSize = True
        Me.LabelClearCharPair.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClearCharPair.Location = New System.Drawing.Point(1462, 168)
        Me.LabelClearCharPair.Name = "LabelClearCharPair"
        Me.LabelClearCharPair.Size = New System.Drawing.Size(29, 12)
        Me.LabelClearCharPair.TabIndex = 174
        Me.LabelClearCharPair.Text = "清零"
        '
        'LabelClearSpacePair
        '
        Me.LabelClearSpacePair.AutoSize = True
        Me.LabelClearSpacePair.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClearSpacePair.Location = New System.Drawing.Point(1462, 188)
        Me.LabelClearSpacePair.Name = "LabelClearSpacePair"
        Me.LabelClearSpacePair.Size = New System.Drawing.Size(29, 12)
        Me.LabelClearSpacePair.TabIndex = 178
        Me.LabelClearSpacePair.Text = "清零"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1358, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 12)
        Me.Label3.TabIndex = 177
        Me.Label3.Text = "处理变宽空格对："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelInSpace
        '
        Me.LabelInSpace.AutoSize = True
        Me.LabelInSpace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInSpace.Location = New System.Drawing.Point(1536, 188)
        Me.LabelInSpace.Name = "LabelInSpace"
        Me.LabelInSpace.Size = New System.Drawing.Size(29, 12)
        Me.LabelInSpace.TabIndex = 176
        Me.LabelInSpace.Text = "导入"
        '
        'LabelOutSpace
        '
        Me.LabelOutSpace.AutoSize = True
        Me.LabelOutSpace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOutSpace.Location = New System.Drawing.Point(1500, 188)
        Me.LabelOutSpace.Name = "LabelOutSpace"
        Me.LabelOutSpace.Size = New System.Drawing.Size(29, 12)
        Me.LabelOutSpace.TabIndex = 175
        Me.LabelOutSpace.Text = "导出"
        '
        'RdbShowAll
        '
        Me.RdbShowAll.AutoSize = True
        Me.RdbShowAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbShowAll.Location = New System.Drawing.Point(1358, 90)
        Me.RdbShowAll.Name = "RdbShowAll"
        Me.RdbShowAll.Size = New System.Drawing.Size(70, 16)
        Me.RdbShowAll.TabIndex = 179
        Me.RdbShowAll.Text = "显示全部"
        Me.RdbShowAll.UseVisualStyleBackColor = True
        '
        'RdbShowLeft
        '
        Me.RdbShowLeft.AutoSize = True
        Me.RdbShowLeft.Checked = True
        Me.RdbShowLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdbShowLeft.Location = New System.Drawing.Point(1436, 90)
        Me.RdbShowLeft.Name = "RdbShowLeft"
        Me.RdbShowLeft.Size = New System.Drawing.Size(70, 16)
        Me.RdbShowLeft.TabIndex = 180
        Me.RdbShowLeft.TabStop = True
        Me.RdbShowLeft.Text = "显示剩余"
        Me.RdbShowLeft.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 25
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 25
        Me.ToolTip1.ReshowDelay = 25
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'LabelZoomLarge
        '
        Me.LabelZoomLarge.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelZoomLarge.ImageIndex = 1
        Me.LabelZoomLarge.ImageList = Me.ImageList1
        Me.LabelZoomLarge.Location = New System.Drawing.Point(1432, 212)
        Me.LabelZoomLarge.Name = "LabelZoomLarge"
        Me.LabelZoomLarge.Size = New System.Drawing.Size(16, 18)
        Me.LabelZoomLarge.TabIndex = 199
        Me.LabelZoomLarge.Text = "  "
        Me.LabelZoomLarge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelZoomLarge, "放大")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "Warning.bmp")
        Me.ImageList1.Images.SetKeyName(1, "ZoomInHS.bmp")
        Me.ImageList1.Images.SetKeyName(2, "ZoomHS.bmp")
        Me.ImageList1.Images.SetKeyName(3, "ZoomOutHS.bmp")
        Me.ImageList1.Images.SetKeyName(4, "当前视图.png")
        '
        'LabelZoomIni
        '
        Me.LabelZoomIni.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelZoomIni.ImageIndex = 2
        Me.LabelZoomIni.ImageList = Me.ImageList1
        Me.LabelZoomIni.Location = New System.Drawing.Point(1460, 212)
        Me.LabelZoomIni.Name = "LabelZoomIni"
        Me.LabelZoomIni.Size = New System.Drawing.Size(16, 18)
        Me.LabelZoomIni.TabIndex = 200
        Me.LabelZoomIni.Text = "  "
        Me.LabelZoomIni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelZoomIni, "初始大小")
        '
        'LabelZoomSmall
        '
        Me.LabelZoomSmall.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelZoomSmall.ImageIndex = 3
        Me.LabelZoomSmall.ImageList = Me.ImageList1
        Me.LabelZoomSmall.Location = New System.Drawing.Point(1488, 212)
        Me.LabelZoomSmall.Name = "LabelZoomSmall"
        Me.LabelZoomSmall.Size = New System.Drawing.Size(16, 18)
        Me.LabelZoomSmall.TabIndex = 201
        Me.LabelZoomSmall.Text = "  "
        Me.LabelZoomSmall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelZoomSmall, "缩小")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(1631, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 12)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "ASCII码"
        '
        'LabelWarning
        '
        Me.LabelWarning.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelWarning.ImageIndex = 0
        Me.LabelWarning.ImageList = Me.ImageList1
        Me.LabelWarning.Location = New System.Drawing.Point(1326, 90)
        Me.LabelWarning.Name = "LabelWarning"
        Me.LabelWarning.Size = New System.Drawing.Size(16, 18)
        Me.LabelWarning.TabIndex = 183
        Me.LabelWarning.Text = "  "
        Me.LabelWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnApply
        '
        Me.BtnApply.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnApply.Location = New System.Drawing.Point(1604, 208)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(40, 24)
        Me.BtnApply.TabIndex = 184
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'CheckBoxUseFontScale
        '
        Me.CheckBoxUseFontScale.AutoSize = True
        Me.CheckBoxUseFontScale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUseFontScale.Location = New System.Drawing.Point(1358, 122)
        Me.CheckBoxUseFontScale.Name = "CheckBoxUseFontScale"
        Me.CheckBoxUseFontScale.Size = New System.Drawing.Size(153, 16)
        Me.CheckBoxUseFontScale.TabIndex = 185
        Me.CheckBoxUseFontScale.Text = "间距随字体宽度系数变化"
        Me.CheckBoxUseFontScale.UseVisualStyleBackColor = True
        '
        'TextBoxNormalFont
        '
        Me.TextBoxNormalFont.BackColor = System.Drawing.Color.PaleGreen
        Me.TextBoxNormalFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNormalFont.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxNormalFont.Location = New System.Drawing.Point(1558, 168)
        Me.TextBoxNormalFont.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNormalFont.Name = "TextBoxNormalFont"
        Me.TextBoxNormalFont.Size = New System.Drawing.Size(52, 21)
        Me.TextBoxNormalFont.TabIndex = 186
        Me.TextBoxNormalFont.Text = "1"
        Me.TextBoxNormalFont.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxNormalFont.Visible = False
        Me.TextBoxNormalFont.WordWrap = False
        '
        'TextBoxBigFont
        '
        Me.TextBoxBigFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBigFont.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxBigFont.Location = New System.Drawing.Point(1558, 155)
        Me.TextBoxBigFont.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxBigFont.Name = "TextBoxBigFont"
        Me.TextBoxBigFont.Size = New System.Drawing.Size(52, 25)
        Me.TextBoxBigFont.TabIndex = 187
        Me.TextBoxBigFont.Text = "2"
        Me.TextBoxBigFont.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxBigFont.Visible = False
        Me.TextBoxBigFont.WordWrap = False
        '
        'CheckBoxShowBigFont
        '
        Me.CheckBoxShowBigFont.AutoSize = True
        Me.CheckBoxShowBigFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxShowBigFont.Location = New System.Drawing.Point(1358, 142)
        Me.CheckBoxShowBigFont.Name = "CheckBoxShowBigFont"
        Me.CheckBoxShowBigFont.Size = New System.Drawing.Size(153, 16)
        Me.CheckBoxShowBigFont.TabIndex = 188
        Me.CheckBoxShowBigFont.Text = "采用大字体显示间距数据"
        Me.CheckBoxShowBigFont.UseVisualStyleBackColor = True
        '
        'TextBoxComboChar_29
        '
        Me.TextBoxComboChar_29.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_29.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_29.Location = New System.Drawing.Point(1536, 212)
        Me.TextBoxComboChar_29.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_29.Name = "TextBoxComboChar_29"
        Me.TextBoxComboChar_29.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_29.TabIndex = 195
        Me.TextBoxComboChar_29.Text = "22"
        Me.TextBoxComboChar_29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_29.WordWrap = False
        '
        'TextBoxComboChar_28
        '
        Me.TextBoxComboChar_28.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_28.Location = New System.Drawing.Point(1484, 212)
        Me.TextBoxComboChar_28.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_28.Name = "TextBoxComboChar_28"
        Me.TextBoxComboChar_28.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_28.TabIndex = 194
        Me.TextBoxComboChar_28.Text = "21"
        Me.TextBoxComboChar_28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_28.WordWrap = False
        '
        'TextBoxComboChar_27
        '
        Me.TextBoxComboChar_27.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_27.Location = New System.Drawing.Point(1432, 212)
        Me.TextBoxComboChar_27.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_27.Name = "TextBoxComboChar_27"
        Me.TextBoxComboChar_27.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_27.TabIndex = 193
        Me.TextBoxComboChar_27.Text = "20"
        Me.TextBoxComboChar_27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_27.WordWrap = False
        '
        'TextBoxComboChar_26
        '
        Me.TextBoxComboChar_26.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_26.Location = New System.Drawing.Point(1380, 212)
        Me.TextBoxComboChar_26.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_26.Name = "TextBoxComboChar_26"
        Me.TextBoxComboChar_26.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_26.TabIndex = 192
        Me.TextBoxComboChar_26.Text = "19"
        Me.TextBoxComboChar_26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_26.WordWrap = False
        '
        'TextBoxComboChar_25
        '
        Me.TextBoxComboChar_25.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_25.Location = New System.Drawing.Point(1328, 212)
        Me.TextBoxComboChar_25.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_25.Name = "TextBoxComboChar_25"
        Me.TextBoxComboChar_25.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_25.TabIndex = 191
        Me.TextBoxComboChar_25.Text = "18"
        Me.TextBoxComboChar_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_25.WordWrap = False
        '
        'TextBoxComboChar_24
        '
        Me.TextBoxComboChar_24.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_24.Location = New System.Drawing.Point(1276, 212)
        Me.TextBoxComboChar_24.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_24.Name = "TextBoxComboChar_24"
        Me.TextBoxComboChar_24.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_24.TabIndex = 190
        Me.TextBoxComboChar_24.Text = "17"
        Me.TextBoxComboChar_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_24.WordWrap = False
        '
        'TextBoxComboChar_23
        '
        Me.TextBoxComboChar_23.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxComboChar_23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxComboChar_23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxComboChar_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComboChar_23.Location = New System.Drawing.Point(1224, 212)
        Me.TextBoxComboChar_23.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxComboChar_23.Name = "TextBoxComboChar_23"
        Me.TextBoxComboChar_23.Size = New System.Drawing.Size(104, 21)
        Me.TextBoxComboChar_23.TabIndex = 189
        Me.TextBoxComboChar_23.Text = "16"
        Me.TextBoxComboChar_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxComboChar_23.WordWrap = False
        '
        'CheckBox_0W1
        '
        Me.CheckBox_0W1.AutoSize = True
        Me.CheckBox_0W1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_0W1.Location = New System.Drawing.Point(1530, 122)
        Me.CheckBox_0W1.Name = "CheckBox_0W1"
        Me.CheckBox_0W1.Size = New System.Drawing.Size(141, 16)
        Me.CheckBox_0W1.TabIndex = 196
        Me.CheckBox_0W1.Text = "一类字间距以中心为准"
        Me.CheckBox_0W1.UseVisualStyleBackColor = True
        '
        'CheckBox_0W2
        '
        Me.CheckBox_0W2.AutoSize = True
        Me.CheckBox_0W2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_0W2.Location = New System.Drawing.Point(1530, 142)
        Me.CheckBox_0W2.Name = "CheckBox_0W2"
        Me.CheckBox_0W2.Size = New System.Drawing.Size(141, 16)
        Me.CheckBox_0W2.TabIndex = 197
        Me.CheckBox_0W2.Text = "二类字间距以中心为准"
        Me.CheckBox_0W2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1358, 214)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "显示比例："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Black
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(1356, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(330, 1)
        Me.Label6.TabIndex = 202
        Me.Label6.Text = "说明"
        '
        'TextBox_Ref1
        '
        Me.TextBox_Ref1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Ref1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Ref1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Ref1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Ref1.Location = New System.Drawing.Point(1588, 161)
        Me.TextBox_Ref1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Ref1.MaxLength = 1
        Me.TextBox_Ref1.Name = "TextBox_Ref1"
        Me.TextBox_Ref1.ReadOnly = True
        Me.TextBox_Ref1.Size = New System.Drawing.Size(52, 35)
        Me.TextBox_Ref1.TabIndex = 203
        Me.TextBox_Ref1.Text = "0"
        Me.TextBox_Ref1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Ref1.Visible = False
        Me.TextBox_Ref1.WordWrap = False
        '
        'TextBox_Ref2
        '
        Me.TextBox_Ref2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Ref2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Ref2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Ref2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Ref2.Location = New System.Drawing.Point(1617, 158)
        Me.TextBox_Ref2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Ref2.MaxLength = 1
        Me.TextBox_Ref2.Name = "TextBox_Ref2"
        Me.TextBox_Ref2.ReadOnly = True
        Me.TextBox_Ref2.Size = New System.Drawing.Size(52, 35)
        Me.TextBox_Ref2.TabIndex = 204
        Me.TextBox_Ref2.Text = "0"
        Me.TextBox_Ref2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox_Ref2.Visible = False
        Me.TextBox_Ref2.WordWrap = False
        '
        'LabelZeroView
        '
        Me.LabelZeroView.BackColor = System.Drawing.Color.Transparent
        Me.LabelZeroView.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelZeroView.ImageIndex = 4
        Me.LabelZeroView.ImageList = Me.ImageList1
        Me.LabelZeroView.Location = New System.Drawing.Point(1526, 210)
        Me.LabelZeroView.Name = "LabelZeroView"
        Me.LabelZeroView.Size = New System.Drawing.Size(22, 22)
        Me.LabelZeroView.TabIndex = 205
        Me.ToolTip1.SetToolTip(Me.LabelZeroView, "将视图摆放到当前文字位置")
        '
        'FormCharDistanceTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1688, 233)
        Me.Controls.Add(Me.LabelZeroView)
        Me.Controls.Add(Me.TextBox_Ref2)
        Me.Controls.Add(Me.TextBox_Ref1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabelZoomSmall)
        Me.Controls.Add(Me.LabelZoomIni)
        Me.Controls.Add(Me.LabelZoomLarge)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox_0W1)
        Me.Controls.Add(Me.CheckBox_0W2)
        Me.Controls.Add(Me.TextBoxComboChar_29)
        Me.Controls.Add(Me.TextBoxComboChar_28)
        Me.Controls.Add(Me.TextBoxComboChar_27)
        Me.Controls.Add(Me.TextBoxComboChar_26)
        Me.Controls.Add(Me.TextBoxComboChar_25)
        Me.Controls.Add(Me.TextBoxComboChar_24)
        Me.Controls.Add(Me.TextBoxComboChar_23)
        Me.Controls.Add(Me.CheckBoxShowBigFont)
        Me.Controls.Add(Me.TextBoxNormalFont)
        Me.Controls.Add(Me.TextBoxBigFont)
        Me.Controls.Add(Me.CheckBoxUseFontScale)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.LabelWarning)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RdbShowLeft)
        Me.Controls.Add(Me.RdbShowAll)
        Me.Controls.Add(Me.LabelClearSpacePair)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelInSpace)
        Me.Controls.Add(Me.LabelOutSpace)
        Me.Controls.Add(Me.LabelClearCharPair)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelIn)
        Me.Controls.Add(Me.LabelOut)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxShowSpaceFlag2)
        Me.Controls.Add(Me.TextBoxShowSpaceFlag1)
        Me.Controls.Add(Me.LabelShowCombSpacePair)
        Me.Controls.Add(Me.LabelShowCharPair)
        Me.Controls.Add(Me.TextBoxComboChar_22)
        Me.Controls.Add(Me.TextBoxComboChar_21)
        Me.Controls.Add(Me.TextBoxComboChar_20)
        Me.Controls.Add(Me.TextBoxComboChar_19)
        Me.Controls.Add(Me.TextBoxComboChar_18)
        Me.Controls.Add(Me.TextBoxComboChar_17)
        Me.Controls.Add(Me.TextBoxComboChar_16)
        Me.Controls.Add(Me.TextBoxComboChar_15)
        Me.Controls.Add(Me.TextBoxComboChar_14)
        Me.Controls.Add(Me.TextBoxComboChar_13)
        Me.Controls.Add(Me.TextBoxComboChar_12)
        Me.Controls.Add(Me.TextBoxComboChar_11)
        Me.Controls.Add(Me.TextBoxComboChar_10)
        Me.Controls.Add(Me.TextBoxComboChar_9)
        Me.Controls.Add(Me.TextBoxComboChar_8)
        Me.Controls.Add(Me.TextBoxComboChar_7)
        Me.Controls.Add(Me.TextBoxComboChar_6)
        Me.Controls.Add(Me.TextBoxComboChar_5)
        Me.Controls.Add(Me.TextBoxComboChar_4)
        Me.Controls.Add(Me.TextBoxComboChar_3)
        Me.Controls.Add(Me.TextBoxComboChar_2)
        Me.Controls.Add(Me.TextBoxComboChar_1)
        Me.Controls.Add(Me.TextBoxComboChar_0)
        Me.Controls.Add(Me.CheckBoxUseVarSpaceChar)
        Me.Controls.Add(Me.TextBoxSpaceCharCombo)
        Me.Controls.Add(Me.RichTextBoxForDist)
        Me.Controls.Add(Me.TextBoxCharPair)
        Me.Controls.Add(Me.TextBoxRight)
        Me.Controls.Add(Me.TextBoxLeft)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.HScrollBar1)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCharDistanceTable"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "以图表方式设置字符对间距"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
