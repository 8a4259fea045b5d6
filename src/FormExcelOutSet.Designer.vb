<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExcelOutSet
    Inherits System.Windows.Forms.Form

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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExcelOutSet))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", ""}, -1)
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.LabelOutForHzk = New System.Windows.Forms.Label()
        Me.LabelOutForDalbezo = New System.Windows.Forms.Label()
        Me.LabelInDefaultHzk = New System.Windows.Forms.Label()
        Me.LabelInDefaultDalbezo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxExcelItemRem = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxExcelItemName = New System.Windows.Forms.TextBox()
        Me.ListViewExcelItem = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Rem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Index = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_IniName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Labelexport = New System.Windows.Forms.Label()
        Me.LabelImport = New System.Windows.Forms.Label()
        Me.TextBoxHzkTitle = New System.Windows.Forms.TextBox()
        Me.TextBoxDalbezoTitle = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBoxAttrib8 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle8 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib7 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle7 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib6 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle6 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib5 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle5 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib4 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle4 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib3 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle3 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib2 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle2 = New System.Windows.Forms.TextBox()
        Me.TextBoxAttrib1 = New System.Windows.Forms.TextBox()
        Me.TextBoxTitle1 = New System.Windows.Forms.TextBox()
        Me.TextBoxCompany = New System.Windows.Forms.TextBox()
        Me.LabelInForHzk = New System.Windows.Forms.Label()
        Me.LabelInForDalbezo = New System.Windows.Forms.Label()
        Me.LabelSelectAll = New System.Windows.Forms.Label()
        Me.LabelClear = New System.Windows.Forms.Label()
        Me.LabelDefault = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(766, 6)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(42, 26)
        Me.BtnOk.TabIndex = 3
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Location = New System.Drawing.Point(720, 6)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(42, 26)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(640, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "说明"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnUp
        '
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUp.ImageIndex = 0
        Me.BtnUp.ImageList = Me.ImageList1
        Me.BtnUp.Location = New System.Drawing.Point(542, 328)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(22, 26)
        Me.BtnUp.TabIndex = 113
        Me.ToolTip1.SetToolTip(Me.BtnUp, "选中的项目上移")
        Me.BtnUp.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "Up.png")
        Me.ImageList1.Images.SetKeyName(1, "Down.png")
        '
        'BtnDown
        '
        Me.BtnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDown.ImageIndex = 1
        Me.BtnDown.ImageList = Me.ImageList1
        Me.BtnDown.Location = New System.Drawing.Point(542, 358)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(22, 26)
        Me.BtnDown.TabIndex = 114
        Me.ToolTip1.SetToolTip(Me.BtnDown, "选中的项目下移")
        Me.BtnDown.UseVisualStyleBackColor = True
        '
        'LabelOutForHzk
        '
        Me.LabelOutForHzk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOutForHzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOutForHzk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelOutForHzk.Location = New System.Drawing.Point(540, 576)
        Me.LabelOutForHzk.Name = "LabelOutForHzk"
        Me.LabelOutForHzk.Size = New System.Drawing.Size(130, 26)
        Me.LabelOutForHzk.TabIndex = 115
        Me.LabelOutForHzk.Text = "保存为活字块配置"
        Me.LabelOutForHzk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelOutForDalbezo
        '
        Me.LabelOutForDalbezo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelOutForDalbezo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelOutForDalbezo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelOutForDalbezo.Location = New System.Drawing.Point(678, 576)
        Me.LabelOutForDalbezo.Name = "LabelOutForDalbezo"
        Me.LabelOutForDalbezo.Size = New System.Drawing.Size(130, 26)
        Me.LabelOutForDalbezo.TabIndex = 116
        Me.LabelOutForDalbezo.Text = "保存为活字槽配置"
        Me.LabelOutForDalbezo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelInDefaultHzk
        '
        Me.LabelInDefaultHzk.AutoSize = True
        Me.LabelInDefaultHzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInDefaultHzk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelInDefaultHzk.Location = New System.Drawing.Point(544, 526)
        Me.LabelInDefaultHzk.Name = "LabelInDefaultHzk"
        Me.LabelInDefaultHzk.Size = New System.Drawing.Size(77, 12)
        Me.LabelInDefaultHzk.TabIndex = 117
        Me.LabelInDefaultHzk.Text = "活字块(默认)"
        Me.LabelInDefaultHzk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelInDefaultDalbezo
        '
        Me.LabelInDefaultDalbezo.AutoSize = True
        Me.LabelInDefaultDalbezo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInDefaultDalbezo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelInDefaultDalbezo.Location = New System.Drawing.Point(626, 526)
        Me.LabelInDefaultDalbezo.Name = "LabelInDefaultDalbezo"
        Me.LabelInDefaultDalbezo.Size = New System.Drawing.Size(77, 12)
        Me.LabelInDefaultDalbezo.TabIndex = 118
        Me.LabelInDefaultDalbezo.Text = "活字槽(默认)"
        Me.LabelInDefaultDalbezo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(712, 461)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 119
        Me.Label1.Text = "标注"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxExcelItemRem
        '
        Me.TextBoxExcelItemRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxExcelItemRem.Location = New System.Drawing.Point(710, 481)
        Me.TextBoxExcelItemRem.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxExcelItemRem.Name = "TextBoxExcelItemRem"
        Me.TextBoxExcelItemRem.Size = New System.Drawing.Size(98, 21)
        Me.TextBoxExcelItemRem.TabIndex = 120
        Me.ToolTip1.SetToolTip(Me.TextBoxExcelItemRem, "在这里更改标注")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(544, 461)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "项目名称"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxExcelItemName
        '
        Me.TextBoxExcelItemName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxExcelItemName.Location = New System.Drawing.Point(542, 481)
        Me.TextBoxExcelItemName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxExcelItemName.Name = "TextBoxExcelItemName"
        Me.TextBoxExcelItemName.Size = New System.Drawing.Size(166, 21)
        Me.TextBoxExcelItemName.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.TextBoxExcelItemName, "在这里更改项目名称")
        '
        'ListViewExcelItem
        '
        Me.ListViewExcelItem.AutoArrange = False
        Me.ListViewExcelItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewExcelItem.CheckBoxes = True
        Me.ListViewExcelItem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Name, Me.ColumnHeader_Rem, Me.ColumnHeader_Index, Me.ColumnHeader_IniName})
        Me.ListViewExcelItem.GridLines = True
        Me.ListViewExcelItem.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.ListViewExcelItem.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListViewExcelItem.Location = New System.Drawing.Point(2, 2)
        Me.ListViewExcelItem.Margin = New System.Windows.Forms.Padding(2)
        Me.ListViewExcelItem.MultiSelect = False
        Me.ListViewExcelItem.Name = "ListViewExcelItem"
        Me.ListViewExcelItem.ShowItemToolTips = True
        Me.ListViewExcelItem.Size = New System.Drawing.Size(533, 600)
        Me.ListViewExcelItem.TabIndex = 123
        Me.ListViewExcelItem.UseCompatibleStateImageBehavior = False
        Me.ListViewExcelItem.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Name
        '
        Me.ColumnHeader_Name.Text = "项目名称"
        Me.ColumnHeader_Name.Width = 80
        '
        'ColumnHeader_Rem
        '
        Me.ColumnHeader_Rem.Text = "标注"
        '
        'ColumnHeader_Index
        '
        Me.ColumnHeader_Index.Text = "内部编号"
        Me.ColumnHeader_Index.Width = 40
        '
        'ColumnHeader_IniName
        '
        Me.ColumnHeader_IniName.Text = "项目原始名称"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(636, 461)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "复原"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(758, 461)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "复原"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelexport
        '
        Me.Labelexport.AutoSize = True
        Me.Labelexport.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Labelexport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Labelexport.Location = New System.Drawing.Point(738, 526)
        Me.Labelexport.Name = "Labelexport"
        Me.Labelexport.Size = New System.Drawing.Size(29, 12)
        Me.Labelexport.TabIndex = 126
        Me.Labelexport.Text = "导出"
        Me.Labelexport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Labelexport, "导出为自定义配置")
        '
        'LabelImport
        '
        Me.LabelImport.AutoSize = True
        Me.LabelImport.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelImport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelImport.Location = New System.Drawing.Point(772, 526)
        Me.LabelImport.Name = "LabelImport"
        Me.LabelImport.Size = New System.Drawing.Size(29, 12)
        Me.LabelImport.TabIndex = 127
        Me.LabelImport.Text = "导入"
        Me.LabelImport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelImport, "导入自定义配置")
        '
        'TextBoxHzkTitle
        '
        Me.TextBoxHzkTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxHzkTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHzkTitle.Location = New System.Drawing.Point(4, 19)
        Me.TextBoxHzkTitle.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxHzkTitle.Name = "TextBoxHzkTitle"
        Me.TextBoxHzkTitle.Size = New System.Drawing.Size(260, 21)
        Me.TextBoxHzkTitle.TabIndex = 141
        Me.ToolTip1.SetToolTip(Me.TextBoxHzkTitle, "活字块标题")
        '
        'TextBoxDalbezoTitle
        '
        Me.TextBoxDalbezoTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDalbezoTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxDalbezoTitle.Location = New System.Drawing.Point(4, 41)
        Me.TextBoxDalbezoTitle.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxDalbezoTitle.Name = "TextBoxDalbezoTitle"
        Me.TextBoxDalbezoTitle.Size = New System.Drawing.Size(260, 21)
        Me.TextBoxDalbezoTitle.TabIndex = 124
        Me.ToolTip1.SetToolTip(Me.TextBoxDalbezoTitle, "活字槽标题")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxHzkTitle)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib8)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle8)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib7)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle7)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib6)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle6)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib5)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle5)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib4)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle4)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib3)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle3)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib2)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle2)
        Me.GroupBox1.Controls.Add(Me.TextBoxAttrib1)
        Me.GroupBox1.Controls.Add(Me.TextBoxTitle1)
        Me.GroupBox1.Controls.Add(Me.TextBoxCompany)
        Me.GroupBox1.Controls.Add(Me.TextBoxDalbezoTitle)
        Me.GroupBox1.Location = New System.Drawing.Point(540, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 270)
        Me.GroupBox1.TabIndex = 128
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "标题栏"
        '
        'TextBoxAttrib8
        '
        Me.TextBoxAttrib8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib8.Location = New System.Drawing.Point(102, 243)
        Me.TextBoxAttrib8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib8.Name = "TextBoxAttrib8"
        Me.TextBoxAttrib8.ReadOnly = True
        Me.TextBoxAttrib8.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib8.TabIndex = 140
        Me.TextBoxAttrib8.Text = "(自动创建日期时间)"
        '
        'TextBoxTitle8
        '
        Me.TextBoxTitle8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle8.Location = New System.Drawing.Point(4, 243)
        Me.TextBoxTitle8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle8.Name = "TextBoxTitle8"
        Me.TextBoxTitle8.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle8.TabIndex = 139
        Me.TextBoxTitle8.Text = "完成时间"
        '
        'TextBoxAttrib7
        '
        Me.TextBoxAttrib7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib7.Location = New System.Drawing.Point(102, 221)
        Me.TextBoxAttrib7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib7.Name = "TextBoxAttrib7"
        Me.TextBoxAttrib7.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib7.TabIndex = 138
        '
        'TextBoxTitle7
        '
        Me.TextBoxTitle7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle7.Location = New System.Drawing.Point(4, 221)
        Me.TextBoxTitle7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle7.Name = "TextBoxTitle7"
        Me.TextBoxTitle7.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle7.TabIndex = 137
        '
        'TextBoxAttrib6
        '
        Me.TextBoxAttrib6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib6.Location = New System.Drawing.Point(102, 199)
        Me.TextBoxAttrib6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib6.Name = "TextBoxAttrib6"
        Me.TextBoxAttrib6.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib6.TabIndex = 136
        '
        'TextBoxTitle6
        '
        Me.TextBoxTitle6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle6.Location = New System.Drawing.Point(4, 199)
        Me.TextBoxTitle6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle6.Name = "TextBoxTitle6"
        Me.TextBoxTitle6.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle6.TabIndex = 135
        '
        'TextBoxAttrib5
        '
        Me.TextBoxAttrib5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib5.Location = New System.Drawing.Point(102, 177)
        Me.TextBoxAttrib5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib5.Name = "TextBoxAttrib5"
        Me.TextBoxAttrib5.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib5.TabIndex = 134
        '
        'TextBoxTitle5
        '
        Me.TextBoxTitle5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle5.Location = New System.Drawing.Point(4, 177)
        Me.TextBoxTitle5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle5.Name = "TextBoxTitle5"
        Me.TextBoxTitle5.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle5.TabIndex = 133
        '
        'TextBoxAttrib4
        '
        Me.TextBoxAttrib4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib4.Location = New System.Drawing.Point(102, 155)
        Me.TextBoxAttrib4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib4.Name = "TextBoxAttrib4"
        Me.TextBoxAttrib4.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib4.TabIndex = 132
        '
        'TextBoxTitle4
        '
        Me.TextBoxTitle4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle4.Location = New System.Drawing.Point(4, 155)
        Me.TextBoxTitle4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle4.Name = "TextBoxTitle4"
        Me.TextBoxTitle4.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle4.TabIndex = 131
        '
        'TextBoxAttrib3
        '
        Me.TextBoxAttrib3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib3.Location = New System.Drawing.Point(102, 133)
        Me.TextBoxAttrib3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib3.Name = "TextBoxAttrib3"
        Me.TextBoxAttrib3.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib3.TabIndex = 130
        '
        'TextBoxTitle3
        '
        Me.TextBoxTitle3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle3.Location = New System.Drawing.Point(4, 133)
        Me.TextBoxTitle3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle3.Name = "TextBoxTitle3"
        Me.TextBoxTitle3.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle3.TabIndex = 129
        '
        'TextBoxAttrib2
        '
        Me.TextBoxAttrib2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib2.Location = New System.Drawing.Point(102, 111)
        Me.TextBoxAttrib2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib2.Name = "TextBoxAttrib2"
        Me.TextBoxAttrib2.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib2.TabIndex = 128
        '
        'TextBoxTitle2
        '
        Me.TextBoxTitle2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle2.Location = New System.Drawing.Point(4, 111)
        Me.TextBoxTitle2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle2.Name = "TextBoxTitle2"
        Me.TextBoxTitle2.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle2.TabIndex = 127
        '
        'TextBoxAttrib1
        '
        Me.TextBoxAttrib1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAttrib1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxAttrib1.Location = New System.Drawing.Point(102, 89)
        Me.TextBoxAttrib1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxAttrib1.Name = "TextBoxAttrib1"
        Me.TextBoxAttrib1.Size = New System.Drawing.Size(162, 21)
        Me.TextBoxAttrib1.TabIndex = 126
        Me.TextBoxAttrib1.Text = "王小明 2020年03月3日"
        '
        'TextBoxTitle1
        '
        Me.TextBoxTitle1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTitle1.Location = New System.Drawing.Point(4, 89)
        Me.TextBoxTitle1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxTitle1.Name = "TextBoxTitle1"
        Me.TextBoxTitle1.Size = New System.Drawing.Size(96, 21)
        Me.TextBoxTitle1.TabIndex = 125
        Me.TextBoxTitle1.Text = "设计人员"
        '
        'TextBoxCompany
        '
        Me.TextBoxCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxCompany.Location = New System.Drawing.Point(4, 67)
        Me.TextBoxCompany.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TextBoxCompany.Name = "TextBoxCompany"
        Me.TextBoxCompany.Size = New System.Drawing.Size(260, 21)
        Me.TextBoxCompany.TabIndex = 124
        '
        'LabelInForHzk
        '
        Me.LabelInForHzk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelInForHzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInForHzk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelInForHzk.Location = New System.Drawing.Point(540, 548)
        Me.LabelInForHzk.Name = "LabelInForHzk"
        Me.LabelInForHzk.Size = New System.Drawing.Size(130, 26)
        Me.LabelInForHzk.TabIndex = 129
        Me.LabelInForHzk.Text = "打开活字块配置"
        Me.LabelInForHzk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelInForDalbezo
        '
        Me.LabelInForDalbezo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelInForDalbezo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelInForDalbezo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelInForDalbezo.Location = New System.Drawing.Point(678, 548)
        Me.LabelInForDalbezo.Name = "LabelInForDalbezo"
        Me.LabelInForDalbezo.Size = New System.Drawing.Size(130, 26)
        Me.LabelInForDalbezo.TabIndex = 130
        Me.LabelInForDalbezo.Text = "打开活字槽配置"
        Me.LabelInForDalbezo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSelectAll
        '
        Me.LabelSelectAll.AutoSize = True
        Me.LabelSelectAll.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectAll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelSelectAll.Location = New System.Drawing.Point(544, 10)
        Me.LabelSelectAll.Name = "LabelSelectAll"
        Me.LabelSelectAll.Size = New System.Drawing.Size(29, 12)
        Me.LabelSelectAll.TabIndex = 131
        Me.LabelSelectAll.Text = "全选"
        Me.LabelSelectAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelClear
        '
        Me.LabelClear.AutoSize = True
        Me.LabelClear.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelClear.Location = New System.Drawing.Point(576, 10)
        Me.LabelClear.Name = "LabelClear"
        Me.LabelClear.Size = New System.Drawing.Size(29, 12)
        Me.LabelClear.TabIndex = 132
        Me.LabelClear.Text = "清空"
        Me.LabelClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelDefault
        '
        Me.LabelDefault.AutoSize = True
        Me.LabelDefault.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDefault.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelDefault.Location = New System.Drawing.Point(608, 10)
        Me.LabelDefault.Name = "LabelDefault"
        Me.LabelDefault.Size = New System.Drawing.Size(29, 12)
        Me.LabelDefault.TabIndex = 133
        Me.LabelDefault.Text = "原始"
        Me.LabelDefault.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormExcelOutSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 605)
        Me.Controls.Add(Me.LabelDefault)
        Me.Controls.Add(Me.LabelClear)
        Me.Controls.Add(Me.LabelSelectAll)
        Me.Controls.Add(Me.LabelInForDalbezo)
        Me.Controls.Add(Me.LabelInForHzk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelImport)
        Me.Controls.Add(Me.Labelexport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ListViewExcelItem)
        Me.Controls.Add(Me.TextBoxExcelItemName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxExcelItemRem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelInDefaultDalbezo)
        Me.Controls.Add(Me.LabelInDefaultHzk)
        Me.Controls.Add(Me.LabelOutForDalbezo)
        Me.Controls.Add(Me.LabelOutForHzk)
        Me.Controls.Add(Me.BtnDown)
        Me.Controls.Add(Me.BtnUp)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormExcelOutSet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "配置Excel表的项目"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Label15 As Label
    Friend WithEvents BtnUp As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents BtnDown As Button
    Friend WithEvents LabelOutForHzk As Label
    Friend WithEvents LabelOutForDalbezo As Label
    Friend WithEvents LabelInDefaultHzk As Label
    Friend WithEvents LabelInDefaultDalbezo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxExcelItemRem As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxExcelItemName As TextBox
    Friend WithEvents ListViewExcelItem As ListView
    Friend WithEvents ColumnHeader_Name As ColumnHeader
    Friend WithEvents ColumnHeader_Index As ColumnHeader
    Friend WithEvents ColumnHeader_Rem As ColumnHeader
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ColumnHeader_IniName As ColumnHeader
    Friend WithEvents Labelexport As Label
    Friend WithEvents LabelImport As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBoxAttrib8 As TextBox
    Friend WithEvents TextBoxTitle8 As TextBox
    Friend WithEvents TextBoxAttrib7 As TextBox
    Friend WithEvents TextBoxTitle7 As TextBox
    Friend WithEvents TextBoxAttrib6 As TextBox
    Friend WithEvents TextBoxTitle6 As TextBox
    Friend WithEvents TextBoxAttrib5 As TextBox
    Friend WithEvents TextBoxTitle5 As TextBox
    Friend WithEvents TextBoxAttrib4 As TextBox
    Friend WithEvents TextBoxTitle4 As TextBox
    Friend WithEvents TextBoxAttrib3 As TextBox
    Friend WithEvents TextBoxTitle3 As TextBox
    Friend WithEvents TextBoxAttrib2 As TextBox
    Friend WithEvents TextBoxTitle2 As TextBox
    Friend WithEvents TextBoxAttrib1 As TextBox
    Friend WithEvents TextBoxTitle1 As TextBox
    Friend WithEvents TextBoxCompany As TextBox
    Friend WithEvents TextBoxDalbezoTitle As TextBox
    Friend WithEvents TextBoxHzkTitle As TextBox
    Friend WithEvents LabelInForHzk As Label
    Friend WithEvents LabelInForDalbezo As Label
    Friend WithEvents LabelSelectAll As Label
    Friend WithEvents LabelClear As Label
    Friend WithEvents LabelDefault As Label
End Class
