<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetUp_More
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewHole = New System.Windows.Forms.DataGridView()
        Me.ColumnHoleBolt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnHoleDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSinkDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewBolt = New System.Windows.Forms.DataGridView()
        Me.ColumnBoltName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMholeDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnBoltHeadHeigth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnBoltMateLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridViewHole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridViewBolt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridViewHole)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 190)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.Text = "连接孔 (mm)"
        '
        'DataGridViewHole
        '
        Me.DataGridViewHole.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnHoleBolt, Me.ColumnHoleDia, Me.ColumnSinkDia})
        Me.DataGridViewHole.AllowUserToAddRows = False
        Me.DataGridViewHole.AllowUserToDeleteRows = False
        Me.DataGridViewHole.RowHeadersVisible = False
        Me.DataGridViewHole.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHole.Location = New System.Drawing.Point(6, 18)
        Me.DataGridViewHole.Name = "DataGridViewHole"
        Me.DataGridViewHole.Size = New System.Drawing.Size(210, 164)
        Me.DataGridViewHole.TabIndex = 1
        '
        'ColumnHoleBolt
        '
        Me.ColumnHoleBolt.HeaderText = "规格"
        Me.ColumnHoleBolt.Name = "ColumnHoleBolt"
        Me.ColumnHoleBolt.Width = 50
        Me.ColumnHoleBolt.ReadOnly = True
        '
        'ColumnHoleDia
        '
        Me.ColumnHoleDia.HeaderText = "孔直径"
        Me.ColumnHoleDia.Name = "ColumnHoleDia"
        Me.ColumnHoleDia.Width = 70
        '
        'ColumnSinkDia
        '
        Me.ColumnSinkDia.HeaderText = "沉头孔直径"
        Me.ColumnSinkDia.Name = "ColumnSinkDia"
        Me.ColumnSinkDia.Width = 80
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.DataGridViewBolt)
        Me.GroupBox7.Location = New System.Drawing.Point(236, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(316, 190)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.Text = "螺栓 (mm)"
        '
        'DataGridViewBolt
        '
        Me.DataGridViewBolt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnBoltName, Me.ColumnMholeDia, Me.ColumnBoltHeadHeigth, Me.ColumnBoltMateLen})
        Me.DataGridViewBolt.AllowUserToAddRows = False
        Me.DataGridViewBolt.AllowUserToDeleteRows = False
        Me.DataGridViewBolt.RowHeadersVisible = False
        Me.DataGridViewBolt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBolt.Location = New System.Drawing.Point(6, 18)
        Me.DataGridViewBolt.Name = "DataGridViewBolt"
        Me.DataGridViewBolt.Size = New System.Drawing.Size(304, 164)
        Me.DataGridViewBolt.TabIndex = 3
        '
        'ColumnBoltName
        '
        Me.ColumnBoltName.HeaderText = "规格"
        Me.ColumnBoltName.Name = "ColumnBoltName"
        Me.ColumnBoltName.Width = 50
        Me.ColumnBoltName.ReadOnly = True
        '
        'ColumnMholeDia
        '
        Me.ColumnMholeDia.HeaderText = "螺纹底孔直径"
        Me.ColumnMholeDia.Name = "ColumnMholeDia"
        Me.ColumnMholeDia.Width = 80
        '
        'ColumnBoltHeadHeigth
        '
        Me.ColumnBoltHeadHeigth.HeaderText = "螺栓头高度"
        Me.ColumnBoltHeadHeigth.Name = "ColumnBoltHeadHeigth"
        Me.ColumnBoltHeadHeigth.Width = 80
        '
        'ColumnBoltMateLen
        '
        Me.ColumnBoltMateLen.HeaderText = "螺纹配合长度"
        Me.ColumnBoltMateLen.Name = "ColumnBoltMateLen"
        Me.ColumnBoltMateLen.Width = 80
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(400, 204)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(72, 24)
        Me.BtnOk.TabIndex = 4
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(480, 204)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormSetUp_More
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(560, 236)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetUp_More"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "活字块连接孔 - 更多设置"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridViewHole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.DataGridViewBolt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewHole As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnHoleBolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnHoleDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSinkDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewBolt As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnBoltName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMholeDia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnBoltHeadHeigth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnBoltMateLen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
