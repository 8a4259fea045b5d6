<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMoveHzkHole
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
        Me.DataGridViewHole = New System.Windows.Forms.DataGridView()
        Me.ColumnHoleIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMoveArcLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeleteHole = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridViewHole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewHole
        '
        Me.DataGridViewHole.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnHoleIndex, Me.ColumnMoveArcLen, Me.ColumnDeleteHole})
        Me.DataGridViewHole.AllowUserToAddRows = False
        Me.DataGridViewHole.AllowUserToDeleteRows = False
        Me.DataGridViewHole.RowHeadersVisible = False
        Me.DataGridViewHole.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHole.Location = New System.Drawing.Point(8, 8)
        Me.DataGridViewHole.Name = "DataGridViewHole"
        Me.DataGridViewHole.Size = New System.Drawing.Size(260, 232)
        Me.DataGridViewHole.TabIndex = 0
        '
        'ColumnHoleIndex
        '
        Me.ColumnHoleIndex.HeaderText = "孔号"
        Me.ColumnHoleIndex.Name = "ColumnHoleIndex"
        Me.ColumnHoleIndex.Width = 50
        Me.ColumnHoleIndex.ReadOnly = True
        '
        'ColumnMoveArcLen
        '
        Me.ColumnMoveArcLen.HeaderText = "移动弧长"
        Me.ColumnMoveArcLen.Name = "ColumnMoveArcLen"
        Me.ColumnMoveArcLen.Width = 110
        '
        'ColumnDeleteHole
        '
        Me.ColumnDeleteHole.HeaderText = "删除"
        Me.ColumnDeleteHole.Name = "ColumnDeleteHole"
        Me.ColumnDeleteHole.Width = 70
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(60, 250)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(64, 24)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnApply
        '
        Me.BtnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnApply.Location = New System.Drawing.Point(132, 250)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(64, 24)
        Me.BtnApply.TabIndex = 2
        Me.BtnApply.Text = "应用"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(204, 250)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(64, 24)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormMoveHzkHole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(276, 282)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnApply)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.DataGridViewHole)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMoveHzkHole"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "调整连接孔位置"
        CType(Me.DataGridViewHole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridViewHole As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnHoleIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMoveArcLen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeleteHole As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
