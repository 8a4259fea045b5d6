<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditUserExpression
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
        Me.ListViewMain = New System.Windows.Forms.ListView()
        Me.ColumnHeaderExpName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderExpression = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderRem = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList_statu = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.LabelIniView = New System.Windows.Forms.Label()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnCreateExp = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RdbAllExp = New System.Windows.Forms.RadioButton()
        Me.RdbUserDefineExp = New System.Windows.Forms.RadioButton()
        Me.RdbSystemExp = New System.Windows.Forms.RadioButton()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.TextBoxExp = New System.Windows.Forms.TextBox()
        Me.TextBoxRem = New System.Windows.Forms.TextBox()
        Me.BtnEditExp = New System.Windows.Forms.Button()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListViewMain
        '
        Me.ListViewMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewMain.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderExpName, Me.ColumnHeaderExpression, Me.ColumnHeaderRem})
        Me.ListViewMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewMain.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewMain.FullRowSelect = True
        Me.ListViewMain.GridLines = True
        Me.ListViewMain.HideSelection = False
        Me.ListViewMain.Location = New System.Drawing.Point(2, 2)
        Me.ListViewMain.Margin = New System.Windows.Forms.Padding(0)
        Me.ListViewMain.MultiSelect = False
        Me.ListViewMain.Name = "ListViewMain"
        Me.ListViewMain.ShowItemToolTips = True
        Me.ListViewMain.Size = New System.Drawing.Size(586, 471)
        Me.ListViewMain.StateImageList = Me.ImageList_statu
        Me.ListViewMain.TabIndex = 0
        Me.ListViewMain.UseCompatibleStateImageBehavior = False
        Me.ListViewMain.View = System.Windows.Forms.View.Details
        Me.ListViewMain.VirtualListSize = 24
        '
        'ColumnHeaderExpName
        '
        Me.ColumnHeaderExpName.Text = "变量名称"
        '
        'ColumnHeaderExpression
        '
        Me.ColumnHeaderExpression.Text = "表达式"
        '
        'ColumnHeaderRem
        '
        Me.ColumnHeaderRem.Text = "附注"
        '
        'ImageList_statu
        '
        Me.ImageList_statu.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList_statu.ImageSize = New System.Drawing.Size(2, 26)
        Me.ImageList_statu.TransparentColor = System.Drawing.Color.Transparent
        '
        'SplitContainer
        '
        Me.SplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer.Location = New System.Drawing.Point(2, 2)
        Me.SplitContainer.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.ListViewMain)
        Me.SplitContainer.Panel1.Padding = New System.Windows.Forms.Padding(2)
        Me.SplitContainer.Panel1MinSize = 0
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.BtnApply)
        Me.SplitContainer.Panel2.Controls.Add(Me.LabelIniView)
        Me.SplitContainer.Panel2.Controls.Add(Me.BtnDelete)
        Me.SplitContainer.Panel2.Controls.Add(Me.BtnBack)
        Me.SplitContainer.Panel2.Controls.Add(Me.BtnCreateExp)
        Me.SplitContainer.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer.Panel2.Controls.Add(Me.RdbAllExp)
        Me.SplitContainer.Panel2.Controls.Add(Me.RdbUserDefineExp)
        Me.SplitContainer.Panel2.Controls.Add(Me.RdbSystemExp)
        Me.SplitContainer.Panel2.Controls.Add(Me.TextBoxName)
        Me.SplitContainer.Panel2.Controls.Add(Me.TextBoxExp)
        Me.SplitContainer.Panel2.Controls.Add(Me.TextBoxRem)
        Me.SplitContainer.Panel2.Controls.Add(Me.BtnEditExp)
        Me.SplitContainer.Panel2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.SplitContainer.Panel2MinSize = 0
        Me.SplitContainer.Size = New System.Drawing.Size(594, 573)
        Me.SplitContainer.SplitterDistance = 479
        Me.SplitContainer.TabIndex = 1
        '
        'BtnApply
        '
        Me.BtnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnApply.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnApply.Location = New System.Drawing.Point(546, 60)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(40, 22)
        Me.BtnApply.TabIndex = 14
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'LabelIniView
        '
        Me.LabelIniView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelIniView.AutoSize = True
        Me.LabelIniView.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelIniView.Location = New System.Drawing.Point(528, 38)
        Me.LabelIniView.Name = "LabelIniView"
        Me.LabelIniView.Size = New System.Drawing.Size(53, 12)
        Me.LabelIniView.TabIndex = 13
        Me.LabelIniView.Text = "原始视图"
        Me.LabelIniView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Location = New System.Drawing.Point(546, 8)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(40, 22)
        Me.BtnDelete.TabIndex = 12
        Me.BtnDelete.Text = "删除"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnBack.Location = New System.Drawing.Point(504, 60)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(40, 22)
        Me.BtnBack.TabIndex = 11
        Me.BtnBack.Text = "返回"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnCreateExp
        '
        Me.BtnCreateExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCreateExp.Location = New System.Drawing.Point(462, 8)
        Me.BtnCreateExp.Name = "BtnCreateExp"
        Me.BtnCreateExp.Size = New System.Drawing.Size(40, 22)
        Me.BtnCreateExp.TabIndex = 10
        Me.BtnCreateExp.Text = "创建"
        Me.BtnCreateExp.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(100, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "附注"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "表达式"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(100, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "变量名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdbAllExp
        '
        Me.RdbAllExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbAllExp.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdbAllExp.Location = New System.Drawing.Point(2, 60)
        Me.RdbAllExp.Name = "RdbAllExp"
        Me.RdbAllExp.Size = New System.Drawing.Size(90, 22)
        Me.RdbAllExp.TabIndex = 6
        Me.RdbAllExp.Text = "全部表达式"
        Me.RdbAllExp.UseVisualStyleBackColor = True
        '
        'RdbUserDefineExp
        '
        Me.RdbUserDefineExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbUserDefineExp.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdbUserDefineExp.Checked = True
        Me.RdbUserDefineExp.Location = New System.Drawing.Point(2, 34)
        Me.RdbUserDefineExp.Name = "RdbUserDefineExp"
        Me.RdbUserDefineExp.Size = New System.Drawing.Size(90, 22)
        Me.RdbUserDefineExp.TabIndex = 5
        Me.RdbUserDefineExp.TabStop = True
        Me.RdbUserDefineExp.Text = "自定义表达式"
        Me.RdbUserDefineExp.UseVisualStyleBackColor = True
        '
        'RdbSystemExp
        '
        Me.RdbSystemExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdbSystemExp.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdbSystemExp.Location = New System.Drawing.Point(2, 8)
        Me.RdbSystemExp.Name = "RdbSystemExp"
        Me.RdbSystemExp.Size = New System.Drawing.Size(90, 22)
        Me.RdbSystemExp.TabIndex = 4
        Me.RdbSystemExp.Text = "内置变量"
        Me.RdbSystemExp.UseVisualStyleBackColor = True
        '
        'TextBoxName
        '
        Me.TextBoxName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxName.Location = New System.Drawing.Point(158, 8)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(298, 21)
        Me.TextBoxName.TabIndex = 3
        '
        'TextBoxExp
        '
        Me.TextBoxExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxExp.Location = New System.Drawing.Point(158, 34)
        Me.TextBoxExp.Name = "TextBoxExp"
        Me.TextBoxExp.Size = New System.Drawing.Size(340, 21)
        Me.TextBoxExp.TabIndex = 2
        '
        'TextBoxRem
        '
        Me.TextBoxRem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRem.Location = New System.Drawing.Point(158, 60)
        Me.TextBoxRem.Name = "TextBoxRem"
        Me.TextBoxRem.Size = New System.Drawing.Size(340, 21)
        Me.TextBoxRem.TabIndex = 1
        '
        'BtnEditExp
        '
        Me.BtnEditExp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnEditExp.Location = New System.Drawing.Point(504, 8)
        Me.BtnEditExp.Name = "BtnEditExp"
        Me.BtnEditExp.Size = New System.Drawing.Size(40, 22)
        Me.BtnEditExp.TabIndex = 0
        Me.BtnEditExp.Text = "修改"
        Me.BtnEditExp.UseVisualStyleBackColor = True
        '
        'FormEditUserExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 577)
        Me.Controls.Add(Me.SplitContainer)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEditUserExpression"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "内置变量与自定义表达式"
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.Panel2.PerformLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListViewMain As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderExpName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderExpression As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderRem As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents BtnCreateExp As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RdbAllExp As System.Windows.Forms.RadioButton
    Friend WithEvents RdbUserDefineExp As System.Windows.Forms.RadioButton
    Friend WithEvents RdbSystemExp As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxExp As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRem As System.Windows.Forms.TextBox
    Friend WithEvents BtnEditExp As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents LabelIniView As System.Windows.Forms.Label
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents ImageList_statu As System.Windows.Forms.ImageList
End Class
