Partial Class FormMoreCutParm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMoreCutParm))
        Me.GroupBoxCutMove = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBoxBetweenRapid = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxEnageRetract = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxRapid = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxFirstLastRapid = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBoxRegionDist = New System.Windows.Forms.TextBox()
        Me.GroupBoxFedrat = New System.Windows.Forms.GroupBox()
        Me.CheckBoxOnlyOneSpeed = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxStepCutFedrat = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBoxFirstCutFedrat = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBoxSpindleSpeed = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxDepartureRapidFedrat = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBoxTraversalRapidFedrat = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBoxRetractFedrat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxCutFedrat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxEnageFedrat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxApproachRapidFedrat = New System.Windows.Forms.TextBox()
        Me.GroupBox_Drive = New System.Windows.Forms.GroupBox()
        Me.LabelCutRefernceToolMode = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBoxCutStepFixed_percen = New System.Windows.Forms.TextBox()
        Me.LabelFixedDistType = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBoxOutSideAddCutPassNum = New System.Windows.Forms.TextBox()
        Me.CheckBoxClearProfile_Opp = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBoxSideClean = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_Offset = New System.Windows.Forms.TextBox()
        Me.LabelEndLastProfileStock = New System.Windows.Forms.Label()
        Me.TextBoxEndLastProfile = New System.Windows.Forms.TextBox()
        Me.CheckBoxEndLastProfile = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox_ClearConer = New System.Windows.Forms.CheckBox()
        Me.CheckBox_RegionConnect = New System.Windows.Forms.CheckBox()
        Me.BtnAngleVect = New System.Windows.Forms.Button()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBoxAngleToXC = New System.Windows.Forms.TextBox()
        Me.LabelAngleToXC = New System.Windows.Forms.Label()
        Me.LabelCutAngle = New System.Windows.Forms.Label()
        Me.ComboBoxCutAngle = New System.Windows.Forms.ComboBox()
        Me.LabelScallop = New System.Windows.Forms.Label()
        Me.LabelCutDia = New System.Windows.Forms.Label()
        Me.TextBoxCutStepScallop = New System.Windows.Forms.TextBox()
        Me.TextBoxCutStepFixed_mm = New System.Windows.Forms.TextBox()
        Me.LabelCutMode = New System.Windows.Forms.Label()
        Me.LabelFixedStep = New System.Windows.Forms.Label()
        Me.BtnPoint = New System.Windows.Forms.Button()
        Me.LabelCutStepType = New System.Windows.Forms.Label()
        Me.ComboBoxCutStepType = New System.Windows.Forms.ComboBox()
        Me.LabelPathCenter = New System.Windows.Forms.Label()
        Me.ComboBoxPathCenter = New System.Windows.Forms.ComboBox()
        Me.LabelCutDirection = New System.Windows.Forms.Label()
        Me.ComboBoxCutDirection = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelAddCutPassNum = New System.Windows.Forms.Label()
        Me.TextBoxInSideAddCutPassNum = New System.Windows.Forms.TextBox()
        Me.TextBoxCutStepDia = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBoxCurveDrivetol = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBoxBoundarytol = New System.Windows.Forms.TextBox()
        Me.GroupBoxCutLength = New System.Windows.Forms.GroupBox()
        Me.TextBoxCutStepLengthValue = New System.Windows.Forms.TextBox()
        Me.TextBoxMinPathStepLen = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBoxCutStepLengthType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBoxCutStepPercentDiaValue = New System.Windows.Forms.TextBox()
        Me.GroupBoxTolearnce = New System.Windows.Forms.GroupBox()
        Me.TextBoxCurveDriveSegNum = New System.Windows.Forms.TextBox()
        Me.LabelTolearnceType = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBoxFaceTolearnce = New System.Windows.Forms.TextBox()
        Me.DriveTypeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FollowPeripheryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardDriveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZigZagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZigWithContourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZigWithStepoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConcentricZigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConcentricZigZagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConcentricZigWithContourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConcentricZigWithStepoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadialZigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadialZigZagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadialZigWithContourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadialZigWithStepoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CurveDriveTolearnceContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Tolearnce = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SegNum = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FixedDistTypeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mmTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercentTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DriveQGTypeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FollowPartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FollowPeriphery2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxCutMove.SuspendLayout()
        Me.GroupBoxFedrat.SuspendLayout()
        Me.GroupBox_Drive.SuspendLayout()
        Me.GroupBoxCutLength.SuspendLayout()
        Me.GroupBoxTolearnce.SuspendLayout()
        Me.DriveTypeContextMenuStrip.SuspendLayout()
        Me.CurveDriveTolearnceContextMenuStrip.SuspendLayout()
        Me.FixedDistTypeContextMenuStrip.SuspendLayout()
        Me.DriveQGTypeContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxCutMove
        '
        Me.GroupBoxCutMove.Controls.Add(Me.Label17)
        Me.GroupBoxCutMove.Controls.Add(Me.TextBoxBetweenRapid)
        Me.GroupBoxCutMove.Controls.Add(Me.Label3)
        Me.GroupBoxCutMove.Controls.Add(Me.TextBoxEnageRetract)
        Me.GroupBoxCutMove.Controls.Add(Me.Label2)
        Me.GroupBoxCutMove.Controls.Add(Me.TextBoxRapid)
        Me.GroupBoxCutMove.Controls.Add(Me.Label1)
        Me.GroupBoxCutMove.Controls.Add(Me.TextBoxFirstLastRapid)
        Me.GroupBoxCutMove.Controls.Add(Me.Label18)
        Me.GroupBoxCutMove.Controls.Add(Me.TextBoxRegionDist)
        Me.GroupBoxCutMove.Location = New System.Drawing.Point(2, 2)
        Me.GroupBoxCutMove.Name = "GroupBoxCutMove"
        Me.GroupBoxCutMove.Size = New System.Drawing.Size(220, 130)
        Me.GroupBoxCutMove.TabIndex = 0
        Me.GroupBoxCutMove.TabStop = False
        Me.GroupBoxCutMove.Text = "进退刀距离设置(单位：mm)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(101, 12)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "区域之间快速移动"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxBetweenRapid
        '
        Me.TextBoxBetweenRapid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBetweenRapid.Location = New System.Drawing.Point(126, 60)
        Me.TextBoxBetweenRapid.Name = "TextBoxBetweenRapid"
        Me.TextBoxBetweenRapid.Size = New System.Drawing.Size(90, 21)
        Me.TextBoxBetweenRapid.TabIndex = 27
        Me.TextBoxBetweenRapid.Text = "30.0"
        Me.TextBoxBetweenRapid.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "进退刀"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEnageRetract
        '
        Me.TextBoxEnageRetract.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageRetract.Location = New System.Drawing.Point(126, 104)
        Me.TextBoxEnageRetract.Name = "TextBoxEnageRetract"
        Me.TextBoxEnageRetract.Size = New System.Drawing.Size(90, 21)
        Me.TextBoxEnageRetract.TabIndex = 25
        Me.TextBoxEnageRetract.Text = "0.0"
        Me.TextBoxEnageRetract.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 12)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "区域内部快速移动"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRapid
        '
        Me.TextBoxRapid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRapid.Location = New System.Drawing.Point(126, 38)
        Me.TextBoxRapid.Name = "TextBoxRapid"
        Me.TextBoxRapid.Size = New System.Drawing.Size(90, 21)
        Me.TextBoxRapid.TabIndex = 23
        Me.TextBoxRapid.Text = "0.0"
        Me.TextBoxRapid.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "起点与终点快速移动"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFirstLastRapid
        '
        Me.TextBoxFirstLastRapid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFirstLastRapid.Location = New System.Drawing.Point(126, 82)
        Me.TextBoxFirstLastRapid.Name = "TextBoxFirstLastRapid"
        Me.TextBoxFirstLastRapid.Size = New System.Drawing.Size(90, 21)
        Me.TextBoxFirstLastRapid.TabIndex = 21
        Me.TextBoxFirstLastRapid.Text = "50.0"
        Me.TextBoxFirstLastRapid.WordWrap = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 12)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "区域的区分距离"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRegionDist
        '
        Me.TextBoxRegionDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRegionDist.Location = New System.Drawing.Point(126, 16)
        Me.TextBoxRegionDist.Name = "TextBoxRegionDist"
        Me.TextBoxRegionDist.Size = New System.Drawing.Size(90, 21)
        Me.TextBoxRegionDist.TabIndex = 19
        Me.TextBoxRegionDist.Text = "0.0"
        Me.TextBoxRegionDist.WordWrap = False
        '
        'GroupBoxFedrat
        '
        Me.GroupBoxFedrat.Controls.Add(Me.CheckBoxOnlyOneSpeed)
        Me.GroupBoxFedrat.Controls.Add(Me.Label26)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxStepCutFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label25)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxFirstCutFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label19)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxSpindleSpeed)
        Me.GroupBoxFedrat.Controls.Add(Me.Label14)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxDepartureRapidFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label13)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxTraversalRapidFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label11)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxRetractFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label4)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxCutFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label6)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxEnageFedrat)
        Me.GroupBoxFedrat.Controls.Add(Me.Label7)
        Me.GroupBoxFedrat.Controls.Add(Me.TextBoxApproachRapidFedrat)
        Me.GroupBoxFedrat.Location = New System.Drawing.Point(2, 138)
        Me.GroupBoxFedrat.Name = "GroupBoxFedrat"
        Me.GroupBoxFedrat.Size = New System.Drawing.Size(220, 134)
        Me.GroupBoxFedrat.TabIndex = 1
        Me.GroupBoxFedrat.TabStop = False
        Me.GroupBoxFedrat.Text = "进给速度设置(单位：mmpm)"
        '
        'CheckBoxOnlyOneSpeed
        '
        Me.CheckBoxOnlyOneSpeed.AutoSize = True
        Me.CheckBoxOnlyOneSpeed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxOnlyOneSpeed.Location = New System.Drawing.Point(4, 110)
        Me.CheckBoxOnlyOneSpeed.Name = "CheckBoxOnlyOneSpeed"
        Me.CheckBoxOnlyOneSpeed.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxOnlyOneSpeed.TabIndex = 101
        Me.CheckBoxOnlyOneSpeed.Text = "统一速度"
        Me.CheckBoxOnlyOneSpeed.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(4, 86)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "步进"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStepCutFedrat
        '
        Me.TextBoxStepCutFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxStepCutFedrat.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxStepCutFedrat.Location = New System.Drawing.Point(38, 84)
        Me.TextBoxStepCutFedrat.Name = "TextBoxStepCutFedrat"
        Me.TextBoxStepCutFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxStepCutFedrat.TabIndex = 45
        Me.TextBoxStepCutFedrat.Text = "200"
        Me.ToolTip1.SetToolTip(Me.TextBoxStepCutFedrat, """自动加载刀具表""打开后，每更换一把刀具表中的刀具， 步进速度会立即更新")
        Me.TextBoxStepCutFedrat.WordWrap = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(110, 86)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "第一刀"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFirstCutFedrat
        '
        Me.TextBoxFirstCutFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFirstCutFedrat.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxFirstCutFedrat.Location = New System.Drawing.Point(156, 84)
        Me.TextBoxFirstCutFedrat.Name = "TextBoxFirstCutFedrat"
        Me.TextBoxFirstCutFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxFirstCutFedrat.TabIndex = 43
        Me.TextBoxFirstCutFedrat.Text = "200"
        Me.ToolTip1.SetToolTip(Me.TextBoxFirstCutFedrat, """自动加载刀具表""打开后，每更换一把刀具表中的刀具， 第一刀进给速度会立即更新")
        Me.TextBoxFirstCutFedrat.WordWrap = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label19.Location = New System.Drawing.Point(92, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "主轴(rpm)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxSpindleSpeed
        '
        Me.TextBoxSpindleSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSpindleSpeed.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxSpindleSpeed.Location = New System.Drawing.Point(156, 108)
        Me.TextBoxSpindleSpeed.Name = "TextBoxSpindleSpeed"
        Me.TextBoxSpindleSpeed.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxSpindleSpeed.TabIndex = 41
        Me.TextBoxSpindleSpeed.Text = "20000.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxSpindleSpeed, """自动加载刀具表""打开后，每更换一把刀具表中的刀具， 主轴旋转速度会立即更新")
        Me.TextBoxSpindleSpeed.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(122, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "离开"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDepartureRapidFedrat
        '
        Me.TextBoxDepartureRapidFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDepartureRapidFedrat.Location = New System.Drawing.Point(156, 18)
        Me.TextBoxDepartureRapidFedrat.Name = "TextBoxDepartureRapidFedrat"
        Me.TextBoxDepartureRapidFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxDepartureRapidFedrat.TabIndex = 38
        Me.TextBoxDepartureRapidFedrat.Text = "0.0"
        Me.TextBoxDepartureRapidFedrat.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "移刀"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTraversalRapidFedrat
        '
        Me.TextBoxTraversalRapidFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTraversalRapidFedrat.Location = New System.Drawing.Point(38, 40)
        Me.TextBoxTraversalRapidFedrat.Name = "TextBoxTraversalRapidFedrat"
        Me.TextBoxTraversalRapidFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxTraversalRapidFedrat.TabIndex = 36
        Me.TextBoxTraversalRapidFedrat.Text = "0.0"
        Me.TextBoxTraversalRapidFedrat.WordWrap = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(122, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "退刀"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxRetractFedrat
        '
        Me.TextBoxRetractFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRetractFedrat.Location = New System.Drawing.Point(156, 62)
        Me.TextBoxRetractFedrat.Name = "TextBoxRetractFedrat"
        Me.TextBoxRetractFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxRetractFedrat.TabIndex = 35
        Me.TextBoxRetractFedrat.Text = "000.000"
        Me.TextBoxRetractFedrat.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(4, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "切削"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCutFedrat
        '
        Me.TextBoxCutFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutFedrat.ForeColor = System.Drawing.Color.Blue
        Me.TextBoxCutFedrat.Location = New System.Drawing.Point(38, 62)
        Me.TextBoxCutFedrat.Name = "TextBoxCutFedrat"
        Me.TextBoxCutFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxCutFedrat.TabIndex = 33
        Me.TextBoxCutFedrat.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBoxCutFedrat, """自动加载刀具表""打开后，每更换一把刀具表中的刀具， 切削速度会立即更新")
        Me.TextBoxCutFedrat.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(122, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "进刀"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEnageFedrat
        '
        Me.TextBoxEnageFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEnageFedrat.Location = New System.Drawing.Point(156, 40)
        Me.TextBoxEnageFedrat.Name = "TextBoxEnageFedrat"
        Me.TextBoxEnageFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxEnageFedrat.TabIndex = 29
        Me.TextBoxEnageFedrat.Text = "0.0"
        Me.TextBoxEnageFedrat.WordWrap = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "接近"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxApproachRapidFedrat
        '
        Me.TextBoxApproachRapidFedrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxApproachRapidFedrat.Location = New System.Drawing.Point(38, 18)
        Me.TextBoxApproachRapidFedrat.Name = "TextBoxApproachRapidFedrat"
        Me.TextBoxApproachRapidFedrat.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxApproachRapidFedrat.TabIndex = 27
        Me.TextBoxApproachRapidFedrat.Text = "0000.0"
        Me.TextBoxApproachRapidFedrat.WordWrap = False
        '
        'GroupBox_Drive
        '
        Me.GroupBox_Drive.Controls.Add(Me.LabelCutRefernceToolMode)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxCutStepFixed_percen)
        Me.GroupBox_Drive.Controls.Add(Me.LabelFixedDistType)
        Me.GroupBox_Drive.Controls.Add(Me.Label24)
        Me.GroupBox_Drive.Controls.Add(Me.Label23)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxOutSideAddCutPassNum)
        Me.GroupBox_Drive.Controls.Add(Me.CheckBoxClearProfile_Opp)
        Me.GroupBox_Drive.Controls.Add(Me.Label22)
        Me.GroupBox_Drive.Controls.Add(Me.ComboBoxSideClean)
        Me.GroupBox_Drive.Controls.Add(Me.Label21)
        Me.GroupBox_Drive.Controls.Add(Me.TextBox_Offset)
        Me.GroupBox_Drive.Controls.Add(Me.LabelEndLastProfileStock)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxEndLastProfile)
        Me.GroupBox_Drive.Controls.Add(Me.CheckBoxEndLastProfile)
        Me.GroupBox_Drive.Controls.Add(Me.Label10)
        Me.GroupBox_Drive.Controls.Add(Me.CheckBox_ClearConer)
        Me.GroupBox_Drive.Controls.Add(Me.CheckBox_RegionConnect)
        Me.GroupBox_Drive.Controls.Add(Me.BtnAngleVect)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxAngleToXC)
        Me.GroupBox_Drive.Controls.Add(Me.LabelAngleToXC)
        Me.GroupBox_Drive.Controls.Add(Me.LabelCutAngle)
        Me.GroupBox_Drive.Controls.Add(Me.ComboBoxCutAngle)
        Me.GroupBox_Drive.Controls.Add(Me.LabelScallop)
        Me.GroupBox_Drive.Controls.Add(Me.LabelCutDia)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxCutStepScallop)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxCutStepFixed_mm)
        Me.GroupBox_Drive.Controls.Add(Me.LabelCutMode)
        Me.GroupBox_Drive.Controls.Add(Me.LabelFixedStep)
        Me.GroupBox_Drive.Controls.Add(Me.BtnPoint)
        Me.GroupBox_Drive.Controls.Add(Me.LabelCutStepType)
        Me.GroupBox_Drive.Controls.Add(Me.ComboBoxCutStepType)
        Me.GroupBox_Drive.Controls.Add(Me.LabelPathCenter)
        Me.GroupBox_Drive.Controls.Add(Me.ComboBoxPathCenter)
        Me.GroupBox_Drive.Controls.Add(Me.LabelCutDirection)
        Me.GroupBox_Drive.Controls.Add(Me.ComboBoxCutDirection)
        Me.GroupBox_Drive.Controls.Add(Me.Label8)
        Me.GroupBox_Drive.Controls.Add(Me.LabelAddCutPassNum)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxInSideAddCutPassNum)
        Me.GroupBox_Drive.Controls.Add(Me.TextBoxCutStepDia)
        Me.GroupBox_Drive.Location = New System.Drawing.Point(2, 422)
        Me.GroupBox_Drive.Name = "GroupBox_Drive"
        Me.GroupBox_Drive.Size = New System.Drawing.Size(220, 358)
        Me.GroupBox_Drive.TabIndex = 42
        Me.GroupBox_Drive.TabStop = False
        Me.GroupBox_Drive.Text = "封闭边界驱动设置"
        '
        'LabelCutRefernceToolMode
        '
        Me.LabelCutRefernceToolMode.BackColor = System.Drawing.Color.White
        Me.LabelCutRefernceToolMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCutRefernceToolMode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCutRefernceToolMode.ImageList = Me.ImageList2
        Me.LabelCutRefernceToolMode.Location = New System.Drawing.Point(62, 22)
        Me.LabelCutRefernceToolMode.Name = "LabelCutRefernceToolMode"
        Me.LabelCutRefernceToolMode.Size = New System.Drawing.Size(126, 20)
        Me.LabelCutRefernceToolMode.TabIndex = 106
        Me.LabelCutRefernceToolMode.Text = "径向单向步进"
        Me.LabelCutRefernceToolMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip2.SetToolTip(Me.LabelCutRefernceToolMode, "使用参考刀具时，切削模式只有跟随部件和跟随周边")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.White
        Me.ImageList2.Images.SetKeyName(0, "p_00.png")
        Me.ImageList2.Images.SetKeyName(1, "p_01.png")
        Me.ImageList2.Images.SetKeyName(2, "p_02.png")
        Me.ImageList2.Images.SetKeyName(3, "p_03.png")
        Me.ImageList2.Images.SetKeyName(4, "p_04.png")
        Me.ImageList2.Images.SetKeyName(5, "p_05.png")
        Me.ImageList2.Images.SetKeyName(6, "p_06.png")
        Me.ImageList2.Images.SetKeyName(7, "p_07.png")
        Me.ImageList2.Images.SetKeyName(8, "p_08.png")
        Me.ImageList2.Images.SetKeyName(9, "矢量.PNG")
        Me.ImageList2.Images.SetKeyName(10, "p_0A.png")
        '
        'TextBoxCutStepFixed_percen
        '
        Me.TextBoxCutStepFixed_percen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutStepFixed_percen.Location = New System.Drawing.Point(132, 105)
        Me.TextBoxCutStepFixed_percen.Name = "TextBoxCutStepFixed_percen"
        Me.TextBoxCutStepFixed_percen.Size = New System.Drawing.Size(88, 21)
        Me.TextBoxCutStepFixed_percen.TabIndex = 105
        Me.TextBoxCutStepFixed_percen.Text = "30"
        '
        'LabelFixedDistType
        '
        Me.LabelFixedDistType.AutoSize = True
        Me.LabelFixedDistType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelFixedDistType.ForeColor = System.Drawing.Color.Blue
        Me.LabelFixedDistType.Location = New System.Drawing.Point(92, 114)
        Me.LabelFixedDistType.Name = "LabelFixedDistType"
        Me.LabelFixedDistType.Size = New System.Drawing.Size(29, 12)
        Me.LabelFixedDistType.TabIndex = 104
        Me.LabelFixedDistType.Text = "(D%)"
        Me.LabelFixedDistType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip2.SetToolTip(Me.LabelFixedDistType, "固定间距的类型")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(70, 180)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 103
        Me.Label24.Text = "内"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(154, 180)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 102
        Me.Label23.Text = "外"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxOutSideAddCutPassNum
        '
        Me.TextBoxOutSideAddCutPassNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOutSideAddCutPassNum.Location = New System.Drawing.Point(176, 178)
        Me.TextBoxOutSideAddCutPassNum.Name = "TextBoxOutSideAddCutPassNum"
        Me.TextBoxOutSideAddCutPassNum.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxOutSideAddCutPassNum.TabIndex = 101
        Me.TextBoxOutSideAddCutPassNum.Text = "0"
        Me.TextBoxOutSideAddCutPassNum.WordWrap = False
        '
        'CheckBoxClearProfile_Opp
        '
        Me.CheckBoxClearProfile_Opp.AutoSize = True
        Me.CheckBoxClearProfile_Opp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClearProfile_Opp.Location = New System.Drawing.Point(144, 282)
        Me.CheckBoxClearProfile_Opp.Name = "CheckBoxClearProfile_Opp"
        Me.CheckBoxClearProfile_Opp.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxClearProfile_Opp.TabIndex = 100
        Me.CheckBoxClearProfile_Opp.Text = "凸字清根"
        Me.CheckBoxClearProfile_Opp.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label22.Location = New System.Drawing.Point(4, 308)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 12)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "壁清理"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxSideClean
        '
        Me.ComboBoxSideClean.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSideClean.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxSideClean.FormattingEnabled = True
        Me.ComboBoxSideClean.Items.AddRange(New Object() {"无", "在起点(先走轮廓,再铣面)", "在终点(先铣面,再走轮廓)"})
        Me.ComboBoxSideClean.Location = New System.Drawing.Point(50, 306)
        Me.ComboBoxSideClean.Name = "ComboBoxSideClean"
        Me.ComboBoxSideClean.Size = New System.Drawing.Size(166, 20)
        Me.ComboBoxSideClean.TabIndex = 98
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(4, 252)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "边界偏置余量"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_Offset
        '
        Me.TextBox_Offset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Offset.Location = New System.Drawing.Point(130, 250)
        Me.TextBox_Offset.Name = "TextBox_Offset"
        Me.TextBox_Offset.Size = New System.Drawing.Size(86, 21)
        Me.TextBox_Offset.TabIndex = 97
        Me.TextBox_Offset.Text = "0.0"
        Me.TextBox_Offset.WordWrap = False
        '
        'LabelEndLastProfileStock
        '
        Me.LabelEndLastProfileStock.AutoSize = True
        Me.LabelEndLastProfileStock.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelEndLastProfileStock.Location = New System.Drawing.Point(90, 334)
        Me.LabelEndLastProfileStock.Name = "LabelEndLastProfileStock"
        Me.LabelEndLastProfileStock.Size = New System.Drawing.Size(65, 12)
        Me.LabelEndLastProfileStock.TabIndex = 95
        Me.LabelEndLastProfileStock.Text = "精加工余量"
        Me.LabelEndLastProfileStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEndLastProfile
        '
        Me.TextBoxEndLastProfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxEndLastProfile.Location = New System.Drawing.Point(162, 332)
        Me.TextBoxEndLastProfile.Name = "TextBoxEndLastProfile"
        Me.TextBoxEndLastProfile.Size = New System.Drawing.Size(54, 21)
        Me.TextBoxEndLastProfile.TabIndex = 94
        Me.TextBoxEndLastProfile.Text = "0.0"
        Me.TextBoxEndLastProfile.WordWrap = False
        '
        'CheckBoxEndLastProfile
        '
        Me.CheckBoxEndLastProfile.AutoSize = True
        Me.CheckBoxEndLastProfile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxEndLastProfile.Location = New System.Drawing.Point(4, 332)
        Me.CheckBoxEndLastProfile.Name = "CheckBoxEndLastProfile"
        Me.CheckBoxEndLastProfile.Size = New System.Drawing.Size(81, 16)
        Me.CheckBoxEndLastProfile.TabIndex = 93
        Me.CheckBoxEndLastProfile.Text = "精加工刀路"
        Me.CheckBoxEndLastProfile.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 274)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(216, 1)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = " "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_ClearConer
        '
        Me.CheckBox_ClearConer.AutoSize = True
        Me.CheckBox_ClearConer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_ClearConer.Location = New System.Drawing.Point(78, 282)
        Me.CheckBox_ClearConer.Name = "CheckBox_ClearConer"
        Me.CheckBox_ClearConer.Size = New System.Drawing.Size(57, 16)
        Me.CheckBox_ClearConer.TabIndex = 91
        Me.CheckBox_ClearConer.Text = "岛清根"
        Me.CheckBox_ClearConer.UseVisualStyleBackColor = True
        '
        'CheckBox_RegionConnect
        '
        Me.CheckBox_RegionConnect.AutoSize = True
        Me.CheckBox_RegionConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_RegionConnect.Location = New System.Drawing.Point(4, 282)
        Me.CheckBox_RegionConnect.Name = "CheckBox_RegionConnect"
        Me.CheckBox_RegionConnect.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox_RegionConnect.TabIndex = 90
        Me.CheckBox_RegionConnect.Text = "区域连接"
        Me.CheckBox_RegionConnect.UseVisualStyleBackColor = True
        '
        'BtnAngleVect
        '
        Me.BtnAngleVect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAngleVect.ImageIndex = 1
        Me.BtnAngleVect.ImageList = Me.ImageList3
        Me.BtnAngleVect.Location = New System.Drawing.Point(194, 202)
        Me.BtnAngleVect.Name = "BtnAngleVect"
        Me.BtnAngleVect.Size = New System.Drawing.Size(22, 22)
        Me.BtnAngleVect.TabIndex = 89
        Me.BtnAngleVect.UseVisualStyleBackColor = True
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.White
        Me.ImageList3.Images.SetKeyName(0, "一个点2.png")
        Me.ImageList3.Images.SetKeyName(1, "一个矢量.png")
        '
        'TextBoxAngleToXC
        '
        Me.TextBoxAngleToXC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAngleToXC.Location = New System.Drawing.Point(130, 228)
        Me.TextBoxAngleToXC.Name = "TextBoxAngleToXC"
        Me.TextBoxAngleToXC.Size = New System.Drawing.Size(86, 21)
        Me.TextBoxAngleToXC.TabIndex = 88
        Me.TextBoxAngleToXC.Text = "30"
        '
        'LabelAngleToXC
        '
        Me.LabelAngleToXC.AutoSize = True
        Me.LabelAngleToXC.ForeColor = System.Drawing.Color.Blue
        Me.LabelAngleToXC.Location = New System.Drawing.Point(4, 230)
        Me.LabelAngleToXC.Name = "LabelAngleToXC"
        Me.LabelAngleToXC.Size = New System.Drawing.Size(107, 12)
        Me.LabelAngleToXC.TabIndex = 87
        Me.LabelAngleToXC.Text = "  ...与XC方向夹角"
        Me.LabelAngleToXC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCutAngle
        '
        Me.LabelCutAngle.AutoSize = True
        Me.LabelCutAngle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCutAngle.Location = New System.Drawing.Point(4, 206)
        Me.LabelCutAngle.Name = "LabelCutAngle"
        Me.LabelCutAngle.Size = New System.Drawing.Size(41, 12)
        Me.LabelCutAngle.TabIndex = 86
        Me.LabelCutAngle.Text = "切削角"
        Me.LabelCutAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxCutAngle
        '
        Me.ComboBoxCutAngle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCutAngle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxCutAngle.FormattingEnabled = True
        Me.ComboBoxCutAngle.Items.AddRange(New Object() {"自动", "指定", "矢量"})
        Me.ComboBoxCutAngle.Location = New System.Drawing.Point(90, 204)
        Me.ComboBoxCutAngle.Name = "ComboBoxCutAngle"
        Me.ComboBoxCutAngle.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxCutAngle.TabIndex = 85
        '
        'LabelScallop
        '
        Me.LabelScallop.AutoSize = True
        Me.LabelScallop.ForeColor = System.Drawing.Color.Blue
        Me.LabelScallop.Location = New System.Drawing.Point(4, 136)
        Me.LabelScallop.Name = "LabelScallop"
        Me.LabelScallop.Size = New System.Drawing.Size(83, 12)
        Me.LabelScallop.TabIndex = 84
        Me.LabelScallop.Text = "  ...残余高度"
        Me.LabelScallop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCutDia
        '
        Me.LabelCutDia.AutoSize = True
        Me.LabelCutDia.ForeColor = System.Drawing.Color.Blue
        Me.LabelCutDia.Location = New System.Drawing.Point(4, 158)
        Me.LabelCutDia.Name = "LabelCutDia"
        Me.LabelCutDia.Size = New System.Drawing.Size(107, 12)
        Me.LabelCutDia.TabIndex = 83
        Me.LabelCutDia.Text = "  ...刀具直径(D%)"
        Me.LabelCutDia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCutStepScallop
        '
        Me.TextBoxCutStepScallop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutStepScallop.Location = New System.Drawing.Point(128, 134)
        Me.TextBoxCutStepScallop.Name = "TextBoxCutStepScallop"
        Me.TextBoxCutStepScallop.Size = New System.Drawing.Size(88, 21)
        Me.TextBoxCutStepScallop.TabIndex = 81
        Me.TextBoxCutStepScallop.Text = "30"
        '
        'TextBoxCutStepFixed_mm
        '
        Me.TextBoxCutStepFixed_mm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutStepFixed_mm.Location = New System.Drawing.Point(128, 112)
        Me.TextBoxCutStepFixed_mm.Name = "TextBoxCutStepFixed_mm"
        Me.TextBoxCutStepFixed_mm.Size = New System.Drawing.Size(88, 21)
        Me.TextBoxCutStepFixed_mm.TabIndex = 82
        Me.TextBoxCutStepFixed_mm.Text = "30"
        '
        'LabelCutMode
        '
        Me.LabelCutMode.BackColor = System.Drawing.Color.White
        Me.LabelCutMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCutMode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCutMode.ImageList = Me.ImageList2
        Me.LabelCutMode.Location = New System.Drawing.Point(90, 16)
        Me.LabelCutMode.Name = "LabelCutMode"
        Me.LabelCutMode.Size = New System.Drawing.Size(126, 20)
        Me.LabelCutMode.TabIndex = 72
        Me.LabelCutMode.Text = "径向单向步进"
        Me.LabelCutMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelFixedStep
        '
        Me.LabelFixedStep.AutoSize = True
        Me.LabelFixedStep.ForeColor = System.Drawing.Color.Blue
        Me.LabelFixedStep.Location = New System.Drawing.Point(4, 114)
        Me.LabelFixedStep.Name = "LabelFixedStep"
        Me.LabelFixedStep.Size = New System.Drawing.Size(83, 12)
        Me.LabelFixedStep.TabIndex = 61
        Me.LabelFixedStep.Text = "  ...固定间距"
        Me.LabelFixedStep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnPoint
        '
        Me.BtnPoint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BtnPoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPoint.ImageIndex = 0
        Me.BtnPoint.ImageList = Me.ImageList3
        Me.BtnPoint.Location = New System.Drawing.Point(194, 40)
        Me.BtnPoint.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnPoint.Name = "BtnPoint"
        Me.BtnPoint.Size = New System.Drawing.Size(22, 22)
        Me.BtnPoint.TabIndex = 80
        Me.BtnPoint.UseVisualStyleBackColor = True
        '
        'LabelCutStepType
        '
        Me.LabelCutStepType.AutoSize = True
        Me.LabelCutStepType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCutStepType.Location = New System.Drawing.Point(4, 90)
        Me.LabelCutStepType.Name = "LabelCutStepType"
        Me.LabelCutStepType.Size = New System.Drawing.Size(53, 12)
        Me.LabelCutStepType.TabIndex = 73
        Me.LabelCutStepType.Text = "步距类型"
        Me.LabelCutStepType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxCutStepType
        '
        Me.ComboBoxCutStepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCutStepType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxCutStepType.FormattingEnabled = True
        Me.ComboBoxCutStepType.Items.AddRange(New Object() {"固定步距", "残余高度", "刀具平直百分比"})
        Me.ComboBoxCutStepType.Location = New System.Drawing.Point(90, 88)
        Me.ComboBoxCutStepType.Name = "ComboBoxCutStepType"
        Me.ComboBoxCutStepType.Size = New System.Drawing.Size(126, 20)
        Me.ComboBoxCutStepType.TabIndex = 72
        '
        'LabelPathCenter
        '
        Me.LabelPathCenter.AutoSize = True
        Me.LabelPathCenter.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPathCenter.Location = New System.Drawing.Point(4, 42)
        Me.LabelPathCenter.Name = "LabelPathCenter"
        Me.LabelPathCenter.Size = New System.Drawing.Size(53, 12)
        Me.LabelPathCenter.TabIndex = 71
        Me.LabelPathCenter.Text = "刀路中心"
        Me.LabelPathCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxPathCenter
        '
        Me.ComboBoxPathCenter.AutoCompleteCustomSource.AddRange(New String() {"自动", "指定"})
        Me.ComboBoxPathCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPathCenter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxPathCenter.FormattingEnabled = True
        Me.ComboBoxPathCenter.Items.AddRange(New Object() {"自动", "指定"})
        Me.ComboBoxPathCenter.Location = New System.Drawing.Point(90, 40)
        Me.ComboBoxPathCenter.Name = "ComboBoxPathCenter"
        Me.ComboBoxPathCenter.Size = New System.Drawing.Size(98, 20)
        Me.ComboBoxPathCenter.TabIndex = 70
        '
        'LabelCutDirection
        '
        Me.LabelCutDirection.AutoSize = True
        Me.LabelCutDirection.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCutDirection.Location = New System.Drawing.Point(4, 66)
        Me.LabelCutDirection.Name = "LabelCutDirection"
        Me.LabelCutDirection.Size = New System.Drawing.Size(53, 12)
        Me.LabelCutDirection.TabIndex = 69
        Me.LabelCutDirection.Text = "刀路方向"
        Me.LabelCutDirection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxCutDirection
        '
        Me.ComboBoxCutDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCutDirection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxCutDirection.FormattingEnabled = True
        Me.ComboBoxCutDirection.Items.AddRange(New Object() {"向内", "向外"})
        Me.ComboBoxCutDirection.Location = New System.Drawing.Point(90, 64)
        Me.ComboBoxCutDirection.Name = "ComboBoxCutDirection"
        Me.ComboBoxCutDirection.Size = New System.Drawing.Size(126, 20)
        Me.ComboBoxCutDirection.TabIndex = 68
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "切削模式"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAddCutPassNum
        '
        Me.LabelAddCutPassNum.AutoSize = True
        Me.LabelAddCutPassNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelAddCutPassNum.Location = New System.Drawing.Point(4, 180)
        Me.LabelAddCutPassNum.Name = "LabelAddCutPassNum"
        Me.LabelAddCutPassNum.Size = New System.Drawing.Size(65, 12)
        Me.LabelAddCutPassNum.TabIndex = 63
        Me.LabelAddCutPassNum.Text = "附加刀路数"
        Me.LabelAddCutPassNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxInSideAddCutPassNum
        '
        Me.TextBoxInSideAddCutPassNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxInSideAddCutPassNum.Location = New System.Drawing.Point(92, 178)
        Me.TextBoxInSideAddCutPassNum.Name = "TextBoxInSideAddCutPassNum"
        Me.TextBoxInSideAddCutPassNum.Size = New System.Drawing.Size(56, 21)
        Me.TextBoxInSideAddCutPassNum.TabIndex = 62
        Me.TextBoxInSideAddCutPassNum.Text = "1000"
        Me.TextBoxInSideAddCutPassNum.WordWrap = False
        '
        'TextBoxCutStepDia
        '
        Me.TextBoxCutStepDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutStepDia.Location = New System.Drawing.Point(128, 156)
        Me.TextBoxCutStepDia.Name = "TextBoxCutStepDia"
        Me.TextBoxCutStepDia.Size = New System.Drawing.Size(88, 21)
        Me.TextBoxCutStepDia.TabIndex = 60
        Me.TextBoxCutStepDia.Text = "30"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "一个点.png")
        Me.ImageList1.Images.SetKeyName(1, "矢量.PNG")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(78, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "曲线"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxCurveDrivetol
        '
        Me.TextBoxCurveDrivetol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveDrivetol.Location = New System.Drawing.Point(76, 38)
        Me.TextBoxCurveDrivetol.Name = "TextBoxCurveDrivetol"
        Me.TextBoxCurveDrivetol.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCurveDrivetol.TabIndex = 67
        Me.TextBoxCurveDrivetol.Text = "0.01"
        Me.ToolTip2.SetToolTip(Me.TextBoxCurveDrivetol, "曲线轮廓公差")
        Me.TextBoxCurveDrivetol.WordWrap = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "边界"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxBoundarytol
        '
        Me.TextBoxBoundarytol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxBoundarytol.Location = New System.Drawing.Point(4, 38)
        Me.TextBoxBoundarytol.Name = "TextBoxBoundarytol"
        Me.TextBoxBoundarytol.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxBoundarytol.TabIndex = 27
        Me.TextBoxBoundarytol.Text = "0.01"
        Me.ToolTip2.SetToolTip(Me.TextBoxBoundarytol, "边界轮廓公差")
        Me.TextBoxBoundarytol.WordWrap = False
        '
        'GroupBoxCutLength
        '
        Me.GroupBoxCutLength.Controls.Add(Me.TextBoxCutStepLengthValue)
        Me.GroupBoxCutLength.Controls.Add(Me.TextBoxMinPathStepLen)
        Me.GroupBoxCutLength.Controls.Add(Me.Label20)
        Me.GroupBoxCutLength.Controls.Add(Me.Label16)
        Me.GroupBoxCutLength.Controls.Add(Me.ComboBoxCutStepLengthType)
        Me.GroupBoxCutLength.Controls.Add(Me.Label15)
        Me.GroupBoxCutLength.Controls.Add(Me.TextBoxCutStepPercentDiaValue)
        Me.GroupBoxCutLength.Location = New System.Drawing.Point(2, 348)
        Me.GroupBoxCutLength.Name = "GroupBoxCutLength"
        Me.GroupBoxCutLength.Size = New System.Drawing.Size(220, 68)
        Me.GroupBoxCutLength.TabIndex = 43
        Me.GroupBoxCutLength.TabStop = False
        Me.GroupBoxCutLength.Text = "切削步长"
        '
        'TextBoxCutStepLengthValue
        '
        Me.TextBoxCutStepLengthValue.BackColor = System.Drawing.Color.Pink
        Me.TextBoxCutStepLengthValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutStepLengthValue.Location = New System.Drawing.Point(72, 9)
        Me.TextBoxCutStepLengthValue.Name = "TextBoxCutStepLengthValue"
        Me.TextBoxCutStepLengthValue.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxCutStepLengthValue.TabIndex = 74
        Me.TextBoxCutStepLengthValue.Text = "0.7"
        Me.ToolTip2.SetToolTip(Me.TextBoxCutStepLengthValue, "推荐值：0.7mm")
        Me.TextBoxCutStepLengthValue.WordWrap = False
        '
        'TextBoxMinPathStepLen
        '
        Me.TextBoxMinPathStepLen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxMinPathStepLen.Location = New System.Drawing.Point(176, 16)
        Me.TextBoxMinPathStepLen.Name = "TextBoxMinPathStepLen"
        Me.TextBoxMinPathStepLen.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxMinPathStepLen.TabIndex = 73
        Me.TextBoxMinPathStepLen.Text = "0.2"
        Me.ToolTip2.SetToolTip(Me.TextBoxMinPathStepLen, "推荐值：0.2mm")
        Me.TextBoxMinPathStepLen.WordWrap = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(120, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "最小(mm)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 12)
        Me.Label16.TabIndex = 71
        Me.Label16.Text = "步长类型"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxCutStepLengthType
        '
        Me.ComboBoxCutStepLengthType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCutStepLengthType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxCutStepLengthType.FormattingEnabled = True
        Me.ComboBoxCutStepLengthType.Items.AddRange(New Object() {"刀具直径百分比(D%)", "长度(mm)"})
        Me.ComboBoxCutStepLengthType.Location = New System.Drawing.Point(66, 42)
        Me.ComboBoxCutStepLengthType.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBoxCutStepLengthType.Name = "ComboBoxCutStepLengthType"
        Me.ComboBoxCutStepLengthType.Size = New System.Drawing.Size(148, 20)
        Me.ComboBoxCutStepLengthType.TabIndex = 70
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 65
        Me.Label15.Text = "最大步长"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip2.SetToolTip(Me.Label15, "点击，可将步长一栏，全部恢复为默认设置")
        '
        'TextBoxCutStepPercentDiaValue
        '
        Me.TextBoxCutStepPercentDiaValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCutStepPercentDiaValue.Location = New System.Drawing.Point(66, 16)
        Me.TextBoxCutStepPercentDiaValue.Name = "TextBoxCutStepPercentDiaValue"
        Me.TextBoxCutStepPercentDiaValue.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxCutStepPercentDiaValue.TabIndex = 64
        Me.TextBoxCutStepPercentDiaValue.Text = "1000"
        Me.ToolTip2.SetToolTip(Me.TextBoxCutStepPercentDiaValue, "推荐值30(D%)")
        Me.TextBoxCutStepPercentDiaValue.WordWrap = False
        '
        'GroupBoxTolearnce
        '
        Me.GroupBoxTolearnce.Controls.Add(Me.TextBoxCurveDriveSegNum)
        Me.GroupBoxTolearnce.Controls.Add(Me.LabelTolearnceType)
        Me.GroupBoxTolearnce.Controls.Add(Me.Label27)
        Me.GroupBoxTolearnce.Controls.Add(Me.TextBoxFaceTolearnce)
        Me.GroupBoxTolearnce.Controls.Add(Me.Label12)
        Me.GroupBoxTolearnce.Controls.Add(Me.TextBoxBoundarytol)
        Me.GroupBoxTolearnce.Controls.Add(Me.Label9)
        Me.GroupBoxTolearnce.Controls.Add(Me.TextBoxCurveDrivetol)
        Me.GroupBoxTolearnce.Location = New System.Drawing.Point(2, 278)
        Me.GroupBoxTolearnce.Name = "GroupBoxTolearnce"
        Me.GroupBoxTolearnce.Size = New System.Drawing.Size(220, 64)
        Me.GroupBoxTolearnce.TabIndex = 44
        Me.GroupBoxTolearnce.TabStop = False
        Me.GroupBoxTolearnce.Text = "轮廓内外公差"
        '
        'TextBoxCurveDriveSegNum
        '
        Me.TextBoxCurveDriveSegNum.BackColor = System.Drawing.Color.Pink
        Me.TextBoxCurveDriveSegNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCurveDriveSegNum.Location = New System.Drawing.Point(87, 33)
        Me.TextBoxCurveDriveSegNum.Name = "TextBoxCurveDriveSegNum"
        Me.TextBoxCurveDriveSegNum.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxCurveDriveSegNum.TabIndex = 71
        Me.TextBoxCurveDriveSegNum.Text = "1"
        Me.ToolTip2.SetToolTip(Me.TextBoxCurveDriveSegNum, "每条曲线的分段数")
        Me.TextBoxCurveDriveSegNum.WordWrap = False
        '
        'LabelTolearnceType
        '
        Me.LabelTolearnceType.AutoSize = True
        Me.LabelTolearnceType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTolearnceType.Location = New System.Drawing.Point(110, 18)
        Me.LabelTolearnceType.Name = "LabelTolearnceType"
        Me.LabelTolearnceType.Size = New System.Drawing.Size(29, 12)
        Me.LabelTolearnceType.TabIndex = 70
        Me.LabelTolearnceType.Text = "公差"
        Me.LabelTolearnceType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(150, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 12)
        Me.Label27.TabIndex = 68
        Me.Label27.Text = "加工曲面"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFaceTolearnce
        '
        Me.TextBoxFaceTolearnce.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxFaceTolearnce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFaceTolearnce.Location = New System.Drawing.Point(148, 38)
        Me.TextBoxFaceTolearnce.Name = "TextBoxFaceTolearnce"
        Me.TextBoxFaceTolearnce.Size = New System.Drawing.Size(68, 21)
        Me.TextBoxFaceTolearnce.TabIndex = 69
        Me.TextBoxFaceTolearnce.Text = "0.01"
        Me.ToolTip2.SetToolTip(Me.TextBoxFaceTolearnce, """更多设置""界面中的加工曲面内外轮廓的最终精度，和此处的加工曲面公差是一致的")
        Me.TextBoxFaceTolearnce.WordWrap = False
        '
        'DriveTypeContextMenuStrip
        '
        Me.DriveTypeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FollowPeripheryToolStripMenuItem, Me.ProfileToolStripMenuItem, Me.StandardDriveToolStripMenuItem, Me.ZigToolStripMenuItem, Me.ZigZagToolStripMenuItem, Me.ZigWithContourToolStripMenuItem, Me.ZigWithStepoverToolStripMenuItem, Me.ConcentricZigToolStripMenuItem, Me.ConcentricZigZagToolStripMenuItem, Me.ConcentricZigWithContourToolStripMenuItem, Me.ConcentricZigWithStepoverToolStripMenuItem, Me.RadialZigToolStripMenuItem, Me.RadialZigZagToolStripMenuItem, Me.RadialZigWithContourToolStripMenuItem, Me.RadialZigWithStepoverToolStripMenuItem})
        Me.DriveTypeContextMenuStrip.Name = "DriveTypeContextMenuStrip"
        Me.DriveTypeContextMenuStrip.ShowCheckMargin = True
        Me.DriveTypeContextMenuStrip.Size = New System.Drawing.Size(171, 334)
        '
        'FollowPeripheryToolStripMenuItem
        '
        Me.FollowPeripheryToolStripMenuItem.Image = CType(resources.GetObject("FollowPeripheryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FollowPeripheryToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FollowPeripheryToolStripMenuItem.Name = "FollowPeripheryToolStripMenuItem"
        Me.FollowPeripheryToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FollowPeripheryToolStripMenuItem.Text = "跟随周边"
        '
        'ProfileToolStripMenuItem
        '
        Me.ProfileToolStripMenuItem.Image = CType(resources.GetObject("ProfileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProfileToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ProfileToolStripMenuItem.Name = "ProfileToolStripMenuItem"
        Me.ProfileToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ProfileToolStripMenuItem.Text = "轮廓加工"
        '
        'StandardDriveToolStripMenuItem
        '
        Me.StandardDriveToolStripMenuItem.Image = CType(resources.GetObject("StandardDriveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StandardDriveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.StandardDriveToolStripMenuItem.Name = "StandardDriveToolStripMenuItem"
        Me.StandardDriveToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.StandardDriveToolStripMenuItem.Text = "标准驱动"
        '
        'ZigToolStripMenuItem
        '
        Me.ZigToolStripMenuItem.Image = CType(resources.GetObject("ZigToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZigToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ZigToolStripMenuItem.Name = "ZigToolStripMenuItem"
        Me.ZigToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ZigToolStripMenuItem.Text = "单向"
        '
        'ZigZagToolStripMenuItem
        '
        Me.ZigZagToolStripMenuItem.Image = CType(resources.GetObject("ZigZagToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZigZagToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ZigZagToolStripMenuItem.Name = "ZigZagToolStripMenuItem"
        Me.ZigZagToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ZigZagToolStripMenuItem.Text = "往复"
        '
        'ZigWithContourToolStripMenuItem
        '
        Me.ZigWithContourToolStripMenuItem.Image = CType(resources.GetObject("ZigWithContourToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZigWithContourToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ZigWithContourToolStripMenuItem.Name = "ZigWithContourToolStripMenuItem"
        Me.ZigWithContourToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ZigWithContourToolStripMenuItem.Text = "单向轮廓"
        '
        'ZigWithStepoverToolStripMenuItem
        '
        Me.ZigWithStepoverToolStripMenuItem.Image = CType(resources.GetObject("ZigWithStepoverToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZigWithStepoverToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ZigWithStepoverToolStripMenuItem.Name = "ZigWithStepoverToolStripMenuItem"
        Me.ZigWithStepoverToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ZigWithStepoverToolStripMenuItem.Text = "单向步进"
        '
        'ConcentricZigToolStripMenuItem
        '
        Me.ConcentricZigToolStripMenuItem.Image = CType(resources.GetObject("ConcentricZigToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConcentricZigToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ConcentricZigToolStripMenuItem.Name = "ConcentricZigToolStripMenuItem"
        Me.ConcentricZigToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ConcentricZigToolStripMenuItem.Text = "同心单向"
        '
        'ConcentricZigZagToolStripMenuItem
        '
        Me.ConcentricZigZagToolStripMenuItem.Image = CType(resources.GetObject("ConcentricZigZagToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConcentricZigZagToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ConcentricZigZagToolStripMenuItem.Name = "ConcentricZigZagToolStripMenuItem"
        Me.ConcentricZigZagToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ConcentricZigZagToolStripMenuItem.Text = "同心往复"
        '
        'ConcentricZigWithContourToolStripMenuItem
        '
        Me.ConcentricZigWithContourToolStripMenuItem.Image = CType(resources.GetObject("ConcentricZigWithContourToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConcentricZigWithContourToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ConcentricZigWithContourToolStripMenuItem.Name = "ConcentricZigWithContourToolStripMenuItem"
        Me.ConcentricZigWithContourToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ConcentricZigWithContourToolStripMenuItem.Text = "同心单向轮廓"
        '
        'ConcentricZigWithStepoverToolStripMenuItem
        '
        Me.ConcentricZigWithStepoverToolStripMenuItem.Image = CType(resources.GetObject("ConcentricZigWithStepoverToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConcentricZigWithStepoverToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ConcentricZigWithStepoverToolStripMenuItem.Name = "ConcentricZigWithStepoverToolStripMenuItem"
        Me.ConcentricZigWithStepoverToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ConcentricZigWithStepoverToolStripMenuItem.Text = "同心单向步进"
        '
        'RadialZigToolStripMenuItem
        '
        Me.RadialZigToolStripMenuItem.Image = CType(resources.GetObject("RadialZigToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RadialZigToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.RadialZigToolStripMenuItem.Name = "RadialZigToolStripMenuItem"
        Me.RadialZigToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RadialZigToolStripMenuItem.Text = "径向单向"
        '
        'RadialZigZagToolStripMenuItem
        '
        Me.RadialZigZagToolStripMenuItem.Image = CType(resources.GetObject("RadialZigZagToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RadialZigZagToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.RadialZigZagToolStripMenuItem.Name = "RadialZigZagToolStripMenuItem"
        Me.RadialZigZagToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RadialZigZagToolStripMenuItem.Text = "径向往复"
        '
        'RadialZigWithContourToolStripMenuItem
        '
        Me.RadialZigWithContourToolStripMenuItem.Image = CType(resources.GetObject("RadialZigWithContourToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RadialZigWithContourToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.RadialZigWithContourToolStripMenuItem.Name = "RadialZigWithContourToolStripMenuItem"
        Me.RadialZigWithContourToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RadialZigWithContourToolStripMenuItem.Text = "径向单向轮廓"
        '
        'RadialZigWithStepoverToolStripMenuItem
        '
        Me.RadialZigWithStepoverToolStripMenuItem.Image = CType(resources.GetObject("RadialZigWithStepoverToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RadialZigWithStepoverToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.RadialZigWithStepoverToolStripMenuItem.Name = "RadialZigWithStepoverToolStripMenuItem"
        Me.RadialZigWithStepoverToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RadialZigWithStepoverToolStripMenuItem.Text = "径向单向步进"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 60000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        '
        'CurveDriveTolearnceContextMenuStrip
        '
        Me.CurveDriveTolearnceContextMenuStrip.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CurveDriveTolearnceContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Tolearnce, Me.ToolStripMenuItem_SegNum, Me.ToolStripSeparator1, Me.DefaultToolStripMenuItem})
        Me.CurveDriveTolearnceContextMenuStrip.Name = "ContextMenuStrip1"
        Me.CurveDriveTolearnceContextMenuStrip.Size = New System.Drawing.Size(131, 76)
        '
        'ToolStripMenuItem_Tolearnce
        '
        Me.ToolStripMenuItem_Tolearnce.CheckOnClick = True
        Me.ToolStripMenuItem_Tolearnce.Name = "ToolStripMenuItem_Tolearnce"
        Me.ToolStripMenuItem_Tolearnce.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem_Tolearnce.Text = "公差(推荐)"
        '
        'ToolStripMenuItem_SegNum
        '
        Me.ToolStripMenuItem_SegNum.CheckOnClick = True
        Me.ToolStripMenuItem_SegNum.Name = "ToolStripMenuItem_SegNum"
        Me.ToolStripMenuItem_SegNum.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem_SegNum.Text = "数量"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(127, 6)
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DefaultToolStripMenuItem.Text = "默认"
        '
        'FixedDistTypeContextMenuStrip
        '
        Me.FixedDistTypeContextMenuStrip.Font = New System.Drawing.Font("新宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FixedDistTypeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mmTypeToolStripMenuItem, Me.PercentTypeToolStripMenuItem, Me.ToolStripSeparator2})
        Me.FixedDistTypeContextMenuStrip.Name = "ContextMenuStrip1"
        Me.FixedDistTypeContextMenuStrip.Size = New System.Drawing.Size(95, 54)
        '
        'mmTypeToolStripMenuItem
        '
        Me.mmTypeToolStripMenuItem.CheckOnClick = True
        Me.mmTypeToolStripMenuItem.Name = "mmTypeToolStripMenuItem"
        Me.mmTypeToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.mmTypeToolStripMenuItem.Text = "(mm)"
        '
        'PercentTypeToolStripMenuItem
        '
        Me.PercentTypeToolStripMenuItem.CheckOnClick = True
        Me.PercentTypeToolStripMenuItem.Name = "PercentTypeToolStripMenuItem"
        Me.PercentTypeToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.PercentTypeToolStripMenuItem.Text = "(D%)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(91, 6)
        '
        'DriveQGTypeContextMenuStrip
        '
        Me.DriveQGTypeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FollowPartToolStripMenuItem, Me.FollowPeriphery2ToolStripMenuItem})
        Me.DriveQGTypeContextMenuStrip.Name = "DriveTypeContextMenuStrip"
        Me.DriveQGTypeContextMenuStrip.ShowCheckMargin = True
        Me.DriveQGTypeContextMenuStrip.Size = New System.Drawing.Size(147, 48)
        '
        'FollowPartToolStripMenuItem
        '
        Me.FollowPartToolStripMenuItem.Image = CType(resources.GetObject("FollowPartToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FollowPartToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FollowPartToolStripMenuItem.Name = "FollowPartToolStripMenuItem"
        Me.FollowPartToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.FollowPartToolStripMenuItem.Text = "跟随部件"
        '
        'FollowPeriphery2ToolStripMenuItem
        '
        Me.FollowPeriphery2ToolStripMenuItem.Image = CType(resources.GetObject("FollowPeriphery2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FollowPeriphery2ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.FollowPeriphery2ToolStripMenuItem.Name = "FollowPeriphery2ToolStripMenuItem"
        Me.FollowPeriphery2ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.FollowPeriphery2ToolStripMenuItem.Text = "跟随周边"
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 100
        Me.ToolTip2.AutoPopDelay = 60000
        Me.ToolTip2.InitialDelay = 100
        Me.ToolTip2.IsBalloon = True
        Me.ToolTip2.ReshowDelay = 20
        Me.ToolTip2.ShowAlways = True
        Me.ToolTip2.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip2.ToolTipTitle = "小提示"
        '
        'FormMoreCutParm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(224, 781)
        Me.Controls.Add(Me.GroupBoxCutMove)
        Me.Controls.Add(Me.GroupBoxTolearnce)
        Me.Controls.Add(Me.GroupBoxFedrat)
        Me.Controls.Add(Me.GroupBox_Drive)
        Me.Controls.Add(Me.GroupBoxCutLength)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMoreCutParm"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "自定义切削参数"
        Me.GroupBoxCutMove.ResumeLayout(False)
        Me.GroupBoxCutMove.PerformLayout()
        Me.GroupBoxFedrat.ResumeLayout(False)
        Me.GroupBoxFedrat.PerformLayout()
        Me.GroupBox_Drive.ResumeLayout(False)
        Me.GroupBox_Drive.PerformLayout()
        Me.GroupBoxCutLength.ResumeLayout(False)
        Me.GroupBoxCutLength.PerformLayout()
        Me.GroupBoxTolearnce.ResumeLayout(False)
        Me.GroupBoxTolearnce.PerformLayout()
        Me.DriveTypeContextMenuStrip.ResumeLayout(False)
        Me.CurveDriveTolearnceContextMenuStrip.ResumeLayout(False)
        Me.FixedDistTypeContextMenuStrip.ResumeLayout(False)
        Me.DriveQGTypeContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
