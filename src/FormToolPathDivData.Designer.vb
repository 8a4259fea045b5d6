<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormToolPathDivData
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
        Me.DataGridViewTool = New System.Windows.Forms.DataGridView()
        Me.ColumnToolName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnToolPathLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridViewTool, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewTool
        '
        Me.DataGridViewTool.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnToolName, Me.ColumnToolPathLength})
        Me.DataGridViewTool.AllowUserToAddRows = False
        Me.DataGridViewTool.AllowUserToDeleteRows = False
        Me.DataGridViewTool.RowHeadersVisible = False
        Me.DataGridViewTool.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTool.Location = New System.Drawing.Point(8, 8)
        Me.DataGridViewTool.Name = "DataGridViewTool"
        Me.DataGridViewTool.Size = New System.Drawing.Size(320, 232)
        Me.DataGridViewTool.TabIndex = 0
        '
        'ColumnToolName
        '
        Me.ColumnToolName.HeaderText = "刀具"
        Me.ColumnToolName.Name = "ColumnToolName"
        Me.ColumnToolName.Width = 180
        Me.ColumnToolName.ReadOnly = True
        '
        'ColumnToolPathLength
        '
        Me.ColumnToolPathLength.HeaderText = "拆分长度"
        Me.ColumnToolPathLength.Name = "ColumnToolPathLength"
        Me.ColumnToolPathLength.Width = 120
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(176, 250)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(72, 24)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(256, 250)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 2
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormToolPathDivData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(336, 282)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.DataGridViewTool)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormToolPathDivData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "刀轨拆分长度设置"
        CType(Me.DataGridViewTool, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridViewTool As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnToolName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnToolPathLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
