Partial Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_HZK_DesignForACAD))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher()
        Me.DataSet1 = New System.Data.DataSet()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnSelectFace = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnSelectTopArc = New System.Windows.Forms.Button()
        Me.BtnSelectBottomFace = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnAcadDalbezo = New System.Windows.Forms.Button()
        Me.BtnAcadHzk = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DataGridView = New System.Windows.Forms.DataGridView()
        Me.ColumnName_00 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRadius_01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnW_02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTotalLength_03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnWidth_04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnArea_05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnHoleNum_06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRsSide_07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRsOut_08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_m_09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_n_10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_l_11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_u_12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTapHoleDepth_13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnD2_14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnD3_15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCount_16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_BackGrove_17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnUpAndLow_18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_BK_19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnShape_20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnHoleDia_21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSinkHoleia_22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnStickHoleCount_23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnHoleDepth_24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSinkDepth_25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLinkHoleRadMoveDist_26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnOffsetSideDist_27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnHoleTopArcTag_28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnHoleLong_29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPerimeter_30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelW_H_Scale = New System.Windows.Forms.Label()
        Me.LabelDalbezoExcel = New System.Windows.Forms.Label()
        Me.LabelHzkExcel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelCutLineToAutoCAD = New System.Windows.Forms.Label()
        Me.TextBoxDalbezo_G_Value = New System.Windows.Forms.TextBox()
        Me.LabelClearAll = New System.Windows.Forms.Label()
        Me.LabelExportHzkData = New System.Windows.Forms.Label()
        Me.LabelExcel = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxInsertPtX = New System.Windows.Forms.TextBox()
        Me.TextBoxInsertPtY = New System.Windows.Forms.TextBox()
        Me.Label_Create = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxFontHeight = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxFontScale = New System.Windows.Forms.TextBox()
        Me.Label_Delete = New System.Windows.Forms.Label()
        Me.ChkTopSetup = New System.Windows.Forms.CheckBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ExcelItemOutContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CharDistRemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedCharDistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.ExcelItemOutContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'DirectorySearcher1
        '
        Me.DirectorySearcher1.ClientTimeout = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerPageTimeLimit = System.TimeSpan.Parse("-00:00:01")
        Me.DirectorySearcher1.ServerTimeLimit = System.TimeSpan.Parse("-00:00:01")
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        '
        'BtnSelectFace
        '
        Me.BtnSelectFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectFace.ImageIndex = 0
        Me.BtnSelectFace.ImageList = Me.ImageList1
        Me.BtnSelectFace.Location = New System.Drawing.Point(4, 4)
        Me.BtnSelectFace.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnSelectFace.Name = "BtnSelectFace"
        Me.BtnSelectFace.Size = New System.Drawing.Size(28, 28)
        Me.BtnSelectFace.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.BtnSelectFace, "选择活字块曲面")
        Me.BtnSelectFace.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "侧模上表面_没选20.png")
        Me.ImageList1.Images.SetKeyName(1, "侧模下表面_没选20.png")
        Me.ImageList1.Images.SetKeyName(2, "侧模上表面_已选20.png")
        Me.ImageList1.Images.SetKeyName(3, "侧模下表面_已选20.png")
        Me.ImageList1.Images.SetKeyName(4, "PickGreenMid.png")
        '
        'BtnSelectTopArc
        '
        Me.BtnSelectTopArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectTopArc.ImageIndex = 4
        Me.BtnSelectTopArc.ImageList = Me.ImageList1
        Me.BtnSelectTopArc.Location = New System.Drawing.Point(66, 4)
        Me.BtnSelectTopArc.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnSelectTopArc.Name = "BtnSelectTopArc"
        Me.BtnSelectTopArc.Size = New System.Drawing.Size(28, 28)
        Me.BtnSelectTopArc.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.BtnSelectTopArc, "选择活字块外圈圆弧")
        Me.BtnSelectTopArc.UseVisualStyleBackColor = True
        '
        'BtnSelectBottomFace
        '
        Me.BtnSelectBottomFace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSelectBottomFace.ImageIndex = 1
        Me.BtnSelectBottomFace.ImageList = Me.ImageList1
        Me.BtnSelectBottomFace.Location = New System.Drawing.Point(34, 4)
        Me.BtnSelectBottomFace.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnSelectBottomFace.Name = "BtnSelectBottomFace"
        Me.BtnSelectBottomFace.Size = New System.Drawing.Size(28, 28)
        Me.BtnSelectBottomFace.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.BtnSelectBottomFace, "选择侧模底面")
        Me.BtnSelectBottomFace.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 70)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 1, 2, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 12)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "连接螺钉到侧模后背平面的距离"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label5, "螺钉头埋入沉孔后，剩余的最小距离(G)")
        '
        'BtnAcadDalbezo
        '
        Me.BtnAcadDalbezo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAcadDalbezo.Location = New System.Drawing.Point(4, 36)
        Me.BtnAcadDalbezo.Name = "BtnAcadDalbezo"
        Me.BtnAcadDalbezo.Size = New System.Drawing.Size(76, 24)
        Me.BtnAcadDalbezo.TabIndex = 22
        Me.BtnAcadDalbezo.Text = "出活字槽图"
        Me.ToolTip1.SetToolTip(Me.BtnAcadDalbezo, "输出到中望CAD或者AutoCAD")
        Me.BtnAcadDalbezo.UseVisualStyleBackColor = True
        '
        'BtnAcadHzk
        '
        Me.BtnAcadHzk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAcadHzk.Location = New System.Drawing.Point(84, 36)
        Me.BtnAcadHzk.Name = "BtnAcadHzk"
        Me.BtnAcadHzk.Size = New System.Drawing.Size(76, 24)
        Me.BtnAcadHzk.TabIndex = 8
        Me.BtnAcadHzk.Text = "出活字块图"
        Me.ToolTip1.SetToolTip(Me.BtnAcadHzk, "输出到中望CAD或者AutoCAD")
        Me.BtnAcadHzk.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelW_H_Scale)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelDalbezoExcel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelHzkExcel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelCutLineToAutoCAD)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBoxDalbezo_G_Value)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelClearAll)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelExportHzkData)
        Me.SplitContainer1.Panel2.Controls.Add(Me.LabelExcel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Create)
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Delete)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnAcadDalbezo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnSelectBottomFace)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ChkTopSetup)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnSelectTopArc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnCancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnAcadHzk)
        Me.SplitContainer1.Panel2.Controls.Add(Me.BtnSelectFace)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.Panel2MinSize = 20
        Me.SplitContainer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.Size = New System.Drawing.Size(1256, 302)
        Me.SplitContainer1.SplitterDistance = 953
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 6
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToOrderColumns = True
        Me.DataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnName_00, Me.ColumnRadius_01, Me.ColumnW_02, Me.ColumnTotalLength_03, Me.ColumnWidth_04, Me.ColumnArea_05, Me.ColumnHoleNum_06, Me.ColumnRsSide_07, Me.ColumnRsOut_08, Me.Column_m_09, Me.Column_n_10, Me.Column_l_11, Me.Column_u_12, Me.ColumnTapHoleDepth_13, Me.ColumnD2_14, Me.ColumnD3_15, Me.ColumnCount_16, Me.Column_BackGrove_17, Me.ColumnUpAndLow_18, Me.Column_BK_19, Me.ColumnShape_20, Me.ColumnHoleDia_21, Me.ColumnSinkHoleia_22, Me.ColumnStickHoleCount_23, Me.ColumnHoleDepth_24, Me.ColumnSinkDepth_25, Me.ColumnLinkHoleRadMoveDist_26, Me.ColumnOffsetSideDist_27, Me.ColumnHoleTopArcTag_28, Me.ColumnHoleLong_29, Me.ColumnPerimeter_30})
        Me.DataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView.Margin = New System.Windows.Forms.Padding(2)
        Me.DataGridView.MultiSelect = False
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DataGridView.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.RowTemplate.Height = 24
        Me.DataGridView.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView.Size = New System.Drawing.Size(953, 302)
        Me.DataGridView.StandardTab = True
        Me.DataGridView.TabIndex = 1
        '
        'ColumnName_00
        '
        Me.ColumnName_00.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnName_00.DefaultCellStyle = DataGridViewCellStyle15
        Me.ColumnName_00.HeaderText = "活块名称"
        Me.ColumnName_00.Name = "ColumnName_00"
        Me.ColumnName_00.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnName_00.Width = 78
        '
        'ColumnRadius_01
        '
        Me.ColumnRadius_01.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnRadius_01.DefaultCellStyle = DataGridViewCellStyle19
        Me.ColumnRadius_01.HeaderText = "中心半径"
        Me.ColumnRadius_01.Name = "ColumnRadius_01"
        Me.ColumnRadius_01.ToolTipText = "活字块中心半径"
        Me.ColumnRadius_01.Width = 78
        '
        'ColumnW_02
        '
        Me.ColumnW_02.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColumnW_02.DefaultCellStyle = DataGridViewCellStyle20
        Me.ColumnW_02.HeaderText = "中心弦长"
        Me.ColumnW_02.Name = "ColumnW_02"
        Me.ColumnW_02.ToolTipText = "中心线弦长"
        Me.ColumnW_02.Width = 78
        '
        'ColumnTotalLength_03
        '
        Me.ColumnTotalLength_03.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnTotalLength_03.HeaderText = "轮廓总长"
        Me.ColumnTotalLength_03.Name = "ColumnTotalLength_03"
        Me.ColumnTotalLength_03.ToolTipText = "外轮廓总长"
        Me.ColumnTotalLength_03.Width = 78
        '
        'ColumnWidth_04
        '
        Me.ColumnWidth_04.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnWidth_04.HeaderText = "宽度"
        Me.ColumnWidth_04.Name = "ColumnWidth_04"
        Me.ColumnWidth_04.ToolTipText = "活字块宽度"
        Me.ColumnWidth_04.Width = 54
        '
        'ColumnArea_05
        '
        Me.ColumnArea_05.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnArea_05.HeaderText = "面积"
        Me.ColumnArea_05.Name = "ColumnArea_05"
        Me.ColumnArea_05.ToolTipText = "活字块面积(单位：平方厘米。方活字块面积计算有误差)"
        Me.ColumnArea_05.Width = 54
        '
        'ColumnHoleNum_06
        '
        Me.ColumnHoleNum_06.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnHoleNum_06.HeaderText = "螺钉参数"
        Me.ColumnHoleNum_06.Name = "ColumnHoleNum_06"
        Me.ColumnHoleNum_06.ToolTipText = "底孔数量与螺钉名称"
        Me.ColumnHoleNum_06.Width = 78
        '
        'ColumnRsSide_07
        '
        Me.ColumnRsSide_07.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnRsSide_07.HeaderText = "里圆角"
        Me.ColumnRsSide_07.Name = "ColumnRsSide_07"
        Me.ColumnRsSide_07.ToolTipText = "方活块的里圈圆角"
        Me.ColumnRsSide_07.Width = 66
        '
        'ColumnRsOut_08
        '
        Me.ColumnRsOut_08.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnRsOut_08.HeaderText = "外圆角"
        Me.ColumnRsOut_08.Name = "ColumnRsOut_08"
        Me.ColumnRsOut_08.ToolTipText = "方活块的外圈圆角"
        Me.ColumnRsOut_08.Width = 66
        '
        'Column_m_09
        '
        Me.Column_m_09.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column_m_09.HeaderText = "里圈厚度"
        Me.Column_m_09.Name = "Column_m_09"
        Me.Column_m_09.ToolTipText = "活字块里圈厚度"
        Me.Column_m_09.Width = 78
        '
        'Column_n_10
        '
        Me.Column_n_10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column_n_10.HeaderText = "外圈厚度"
        Me.Column_n_10.Name = "Column_n_10"
        Me.Column_n_10.ToolTipText = "活字块外圈厚度"
        Me.Column_n_10.Width = 78
        '
        'Column_l_11
        '
        Me.Column_l_11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column_l_11.HeaderText = "配合面宽"
        Me.Column_l_11.Name = "Column_l_11"
        Me.Column_l_11.ToolTipText = "活字块配合面宽度"
        Me.Column_l_11.Width = 78
        '
        'Column_u_12
        '
        Me.Column_u_12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column_u_12.HeaderText = "中间厚度"
        Me.Column_u_12.Name = "Column_u_12"
        Me.Column_u_12.ToolTipText = "活字块中间厚度(公称厚度)"
        Me.Column_u_12.Width = 78
        '
        'ColumnTapHoleDepth_13
        '
        Me.ColumnTapHoleDepth_13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnTapHoleDepth_13.HeaderText = "攻丝深度"
        Me.ColumnTapHoleDepth_13.Name = "ColumnTapHoleDepth_13"
        Me.ColumnTapHoleDepth_13.Width = 78
        '
        'ColumnD2_14
        '
        Me.ColumnD2_14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnD2_14.HeaderText = "螺孔间距"
        Me.ColumnD2_14.Name = "ColumnD2_14"
        Me.ColumnD2_14.ToolTipText = "活字槽底部连接螺孔的间距，如果设置了对称孔间距数据圆整，则这个数据不是整数，只能作为参考"
        Me.ColumnD2_14.Width = 78
        '
        'ColumnD3_15
        '
        Me.ColumnD3_15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnD3_15.HeaderText = "Z向高度"
        Me.ColumnD3_15.Name = "ColumnD3_15"
        Me.ColumnD3_15.ToolTipText = "活字槽底部与侧模底面的距离"
        Me.ColumnD3_15.Visible = False
        '
        'ColumnCount_16
        '
        Me.ColumnCount_16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnCount_16.HeaderText = "活块数量"
        Me.ColumnCount_16.Name = "ColumnCount_16"
        Me.ColumnCount_16.ToolTipText = "每副模具活块数量"
        Me.ColumnCount_16.Width = 78
        '
        'Column_BackGrove_17
        '
        Me.Column_BackGrove_17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column_BackGrove_17.HeaderText = "排气槽"
        Me.Column_BackGrove_17.Name = "Column_BackGrove_17"
        Me.Column_BackGrove_17.ToolTipText = "活字块背部是否有排气槽"
        Me.Column_BackGrove_17.Width = 66
        '
        'ColumnUpAndLow_18
        '
        Me.ColumnUpAndLow_18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnUpAndLow_18.HeaderText = "上下模"
        Me.ColumnUpAndLow_18.Name = "ColumnUpAndLow_18"
        Me.ColumnUpAndLow_18.ToolTipText = "是否上下模均有"
        Me.ColumnUpAndLow_18.Width = 66
        '
        'Column_BK_19
        '
        Me.Column_BK_19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column_BK_19.HeaderText = "边框"
        Me.Column_BK_19.Name = "Column_BK_19"
        Me.Column_BK_19.ToolTipText = "活字块有无边框"
        Me.Column_BK_19.Width = 54
        '
        'ColumnShape_20
        '
        Me.ColumnShape_20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnShape_20.HeaderText = "形状"
        Me.ColumnShape_20.Name = "ColumnShape_20"
        Me.ColumnShape_20.ToolTipText = "方活块还是圆活块"
        Me.ColumnShape_20.Width = 54
        '
        'ColumnHoleDia_21
        '
        Me.ColumnHoleDia_21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnHoleDia_21.HeaderText = "通孔直径"
        Me.ColumnHoleDia_21.Name = "ColumnHoleDia_21"
        Me.ColumnHoleDia_21.ToolTipText = "活字槽底部，连接螺钉通过的孔的直径"
        Me.ColumnHoleDia_21.Width = 78
        '
        'ColumnSinkHoleia_22
        '
        Me.ColumnSinkHoleia_22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColumnSinkHoleia_22.HeaderText = "沉孔直径"
        Me.ColumnSinkHoleia_22.Name = "ColumnSinkHoleia_22"
        Me.ColumnSinkHoleia_22.Width = 78
        '
        'ColumnStickHoleCount_23
        '
        Me.ColumnStickHoleCount_23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnStickHoleCount_23.HeaderText = "顶出孔数量"
        Me.ColumnStickHoleCount_23.Name = "ColumnStickHoleCount_23"
        Me.ColumnStickHoleCount_23.Width = 90
        '
        'ColumnHoleDepth_24
        '
        Me.ColumnHoleDepth_24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnHoleDepth_24.HeaderText = "螺纹底孔深度"
        Me.ColumnHoleDepth_24.Name = "ColumnHoleDepth_24"
        Me.ColumnHoleDepth_24.Width = 102
        '
        'ColumnSinkDepth_25
        '
        Me.ColumnSinkDepth_25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnSinkDepth_25.HeaderText = "沉孔深度"
        Me.ColumnSinkDepth_25.Name = "ColumnSinkDepth_25"
        Me.ColumnSinkDepth_25.ToolTipText = "活字块连接孔在侧模后背的沉孔的深度"
        Me.ColumnSinkDepth_25.Width = 78
        '
        'ColumnLinkHoleRadMoveDist_26
        '
        Me.ColumnLinkHoleRadMoveDist_26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnLinkHoleRadMoveDist_26.HeaderText = "螺纹连接孔的径向移动"
        Me.ColumnLinkHoleRadMoveDist_26.Name = "ColumnLinkHoleRadMoveDist_26"
        Me.ColumnLinkHoleRadMoveDist_26.Visible = False
        '
        'ColumnOffsetSideDist_27
        '
        Me.ColumnOffsetSideDist_27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnOffsetSideDist_27.HeaderText = "避空数值"
        Me.ColumnOffsetSideDist_27.Name = "ColumnOffsetSideDist_27"
        Me.ColumnOffsetSideDist_27.ToolTipText = "活字块配合面下面的避空部分的间隙宽度"
        Me.ColumnOffsetSideDist_27.Width = 78
        '
        'ColumnHoleTopArcTag_28
        '
        Me.ColumnHoleTopArcTag_28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnHoleTopArcTag_28.HeaderText = "外圆的Tag"
        Me.ColumnHoleTopArcTag_28.Name = "ColumnHoleTopArcTag_28"
        Me.ColumnHoleTopArcTag_28.Visible = False
        '
        'ColumnHoleLong_29
        '
        Me.ColumnHoleLong_29.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnHoleLong_29.HeaderText = "通孔长度"
        Me.ColumnHoleLong_29.Name = "ColumnHoleLong_29"
        Me.ColumnHoleLong_29.ToolTipText = "活字槽底部，连接螺钉通过的孔的长度"
        Me.ColumnHoleLong_29.Width = 78
        '
        'ColumnPerimeter_30
        '
        Me.ColumnPerimeter_30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColumnPerimeter_30.HeaderText = "周长"
        Me.ColumnPerimeter_30.Name = "ColumnPerimeter_30"
        Me.ColumnPerimeter_30.ToolTipText = "活字块整圈周长"
        Me.ColumnPerimeter_30.Width = 54
        '
        'LabelW_H_Scale
        '
        Me.LabelW_H_Scale.AutoSize = True
        Me.LabelW_H_Scale.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelW_H_Scale.Location = New System.Drawing.Point(4, 126)
        Me.LabelW_H_Scale.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelW_H_Scale.Name = "LabelW_H_Scale"
        Me.LabelW_H_Scale.Size = New System.Drawing.Size(113, 12)
        Me.LabelW_H_Scale.TabIndex = 43
        Me.LabelW_H_Scale.Text = "插图区宽高比 = 1.0"
        Me.LabelW_H_Scale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDalbezoExcel
        '
        Me.LabelDalbezoExcel.AutoSize = True
        Me.LabelDalbezoExcel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDalbezoExcel.Location = New System.Drawing.Point(116, 102)
        Me.LabelDalbezoExcel.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelDalbezoExcel.Name = "LabelDalbezoExcel"
        Me.LabelDalbezoExcel.Size = New System.Drawing.Size(107, 12)
        Me.LabelDalbezoExcel.TabIndex = 42
        Me.LabelDalbezoExcel.Text = "出活字槽表(Excel)"
        Me.LabelDalbezoExcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelHzkExcel
        '
        Me.LabelHzkExcel.AutoSize = True
        Me.LabelHzkExcel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHzkExcel.Location = New System.Drawing.Point(4, 102)
        Me.LabelHzkExcel.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelHzkExcel.Name = "LabelHzkExcel"
        Me.LabelHzkExcel.Size = New System.Drawing.Size(107, 12)
        Me.LabelHzkExcel.TabIndex = 41
        Me.LabelHzkExcel.Text = "出活字块表(Excel)"
        Me.LabelHzkExcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(232, 102)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "配置"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCutLineToAutoCAD
        '
        Me.LabelCutLineToAutoCAD.AutoSize = True
        Me.LabelCutLineToAutoCAD.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCutLineToAutoCAD.Location = New System.Drawing.Point(4, 154)
        Me.LabelCutLineToAutoCAD.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelCutLineToAutoCAD.Name = "LabelCutLineToAutoCAD"
        Me.LabelCutLineToAutoCAD.Size = New System.Drawing.Size(119, 12)
        Me.LabelCutLineToAutoCAD.TabIndex = 39
        Me.LabelCutLineToAutoCAD.Text = "输出横截面到AutoCAD"
        Me.LabelCutLineToAutoCAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxDalbezo_G_Value
        '
        Me.TextBoxDalbezo_G_Value.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDalbezo_G_Value.Location = New System.Drawing.Point(182, 68)
        Me.TextBoxDalbezo_G_Value.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxDalbezo_G_Value.Name = "TextBoxDalbezo_G_Value"
        Me.TextBoxDalbezo_G_Value.Size = New System.Drawing.Size(46, 21)
        Me.TextBoxDalbezo_G_Value.TabIndex = 31
        Me.TextBoxDalbezo_G_Value.Text = "3.0"
        '
        'LabelClearAll
        '
        Me.LabelClearAll.AutoSize = True
        Me.LabelClearAll.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClearAll.Location = New System.Drawing.Point(196, 16)
        Me.LabelClearAll.Margin = New System.Windows.Forms.Padding(1)
        Me.LabelClearAll.Name = "LabelClearAll"
        Me.LabelClearAll.Size = New System.Drawing.Size(53, 12)
        Me.LabelClearAll.TabIndex = 37
        Me.LabelClearAll.Text = "全部删除"
        Me.LabelClearAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelExportHzkData
        '
        Me.LabelExportHzkData.AutoSize = True
        Me.LabelExportHzkData.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelExportHzkData.Location = New System.Drawing.Point(178, 154)
        Me.LabelExportHzkData.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelExportHzkData.Name = "LabelExportHzkData"
        Me.LabelExportHzkData.Size = New System.Drawing.Size(83, 12)
        Me.LabelExportHzkData.TabIndex = 36
        Me.LabelExportHzkData.Text = "输出为txt文件"
        Me.LabelExportHzkData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelExcel
        '
        Me.LabelExcel.AutoSize = True
        Me.LabelExcel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelExcel.Location = New System.Drawing.Point(244, 70)
        Me.LabelExcel.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelExcel.Name = "LabelExcel"
        Me.LabelExcel.Size = New System.Drawing.Size(71, 12)
        Me.LabelExcel.TabIndex = 20
        Me.LabelExcel.Text = "输出Excel表"
        Me.LabelExcel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelExcel.Visible = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel4.Controls.Add(Me.TextBoxInsertPtX)
        Me.FlowLayoutPanel4.Controls.Add(Me.TextBoxInsertPtY)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(0, 198)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(260, 21)
        Me.FlowLayoutPanel4.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 21)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "AutoCAD输出点(XY)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxInsertPtX
        '
        Me.TextBoxInsertPtX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxInsertPtX.Location = New System.Drawing.Point(110, 0)
        Me.TextBoxInsertPtX.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.TextBoxInsertPtX.Name = "TextBoxInsertPtX"
        Me.TextBoxInsertPtX.Size = New System.Drawing.Size(74, 21)
        Me.TextBoxInsertPtX.TabIndex = 24
        Me.TextBoxInsertPtX.Text = "0.0"
        '
        'TextBoxInsertPtY
        '
        Me.TextBoxInsertPtY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxInsertPtY.Location = New System.Drawing.Point(186, 0)
        Me.TextBoxInsertPtY.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TextBoxInsertPtY.Name = "TextBoxInsertPtY"
        Me.TextBoxInsertPtY.Size = New System.Drawing.Size(74, 21)
        Me.TextBoxInsertPtY.TabIndex = 25
        Me.TextBoxInsertPtY.Text = "0.0"
        '
        'Label_Create
        '
        Me.Label_Create.AutoSize = True
        Me.Label_Create.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Create.Location = New System.Drawing.Point(259, 115)
        Me.Label_Create.Margin = New System.Windows.Forms.Padding(1)
        Me.Label_Create.Name = "Label_Create"
        Me.Label_Create.Size = New System.Drawing.Size(41, 12)
        Me.Label_Create.TabIndex = 14
        Me.Label_Create.Text = "新建行"
        Me.Label_Create.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Create.Visible = False
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextBoxFontHeight)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel3.Controls.Add(Me.TextBoxFontScale)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 174)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(260, 21)
        Me.FlowLayoutPanel3.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 19)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "AutoCAD字高"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFontHeight
        '
        Me.TextBoxFontHeight.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxFontHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFontHeight.Location = New System.Drawing.Point(75, 0)
        Me.TextBoxFontHeight.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxFontHeight.Name = "TextBoxFontHeight"
        Me.TextBoxFontHeight.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxFontHeight.TabIndex = 17
        Me.TextBoxFontHeight.Text = "2.5"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(121, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 1, 2, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 19)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "AutoCAD宽度系数"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFontScale
        '
        Me.TextBoxFontScale.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxFontScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFontScale.Location = New System.Drawing.Point(220, 0)
        Me.TextBoxFontScale.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TextBoxFontScale.Name = "TextBoxFontScale"
        Me.TextBoxFontScale.Size = New System.Drawing.Size(40, 21)
        Me.TextBoxFontScale.TabIndex = 19
        Me.TextBoxFontScale.Text = "2.5"
        '
        'Label_Delete
        '
        Me.Label_Delete.AutoSize = True
        Me.Label_Delete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Delete.Location = New System.Drawing.Point(100, 16)
        Me.Label_Delete.Margin = New System.Windows.Forms.Padding(1)
        Me.Label_Delete.Name = "Label_Delete"
        Me.Label_Delete.Size = New System.Drawing.Size(89, 12)
        Me.Label_Delete.TabIndex = 15
        Me.Label_Delete.Text = "删除当前活字块"
        Me.Label_Delete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkTopSetup
        '
        Me.ChkTopSetup.AutoSize = True
        Me.ChkTopSetup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkTopSetup.Location = New System.Drawing.Point(214, 126)
        Me.ChkTopSetup.Name = "ChkTopSetup"
        Me.ChkTopSetup.Size = New System.Drawing.Size(69, 16)
        Me.ChkTopSetup.TabIndex = 13
        Me.ChkTopSetup.Text = "正面安装"
        Me.ChkTopSetup.UseVisualStyleBackColor = True
        Me.ChkTopSetup.Visible = False
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(214, 36)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(50, 24)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "返回"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'ExcelItemOutContextMenuStrip
        '
        Me.ExcelItemOutContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CharDistRemToolStripMenuItem, Me.AdvancedCharDistToolStripMenuItem})
        Me.ExcelItemOutContextMenuStrip.Name = "ContextMenuStrip1"
        Me.ExcelItemOutContextMenuStrip.Size = New System.Drawing.Size(161, 48)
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
        Me.AdvancedCharDistToolStripMenuItem.Image = My.Resources.Resources.ShowRulerHS
        Me.AdvancedCharDistToolStripMenuItem.Name = "AdvancedCharDistToolStripMenuItem"
        Me.AdvancedCharDistToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.AdvancedCharDistToolStripMenuItem.Text = "字间距高级设置"
        '
        'Form_HZK_DesignForACAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1256, 302)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MinimizeBox = False
        Me.Name = "Form_HZK_DesignForACAD"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "向AutoCAD输出活字块图以及活字槽底部剖面图"
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.ExcelItemOutContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
