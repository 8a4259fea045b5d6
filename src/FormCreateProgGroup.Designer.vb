<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCreateProgGroup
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxNewProgNcGroupName = New System.Windows.Forms.TextBox
        Me.BtnCreateAfter = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnCreateBefore = New System.Windows.Forms.Button
        Me.BtnCreateInside = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "程序组名称"
        '
        'TextBoxNewProgNcGroupName
        '
        Me.TextBoxNewProgNcGroupName.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxNewProgNcGroupName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNewProgNcGroupName.Location = New System.Drawing.Point(76, 28)
        Me.TextBoxNewProgNcGroupName.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNewProgNcGroupName.Name = "TextBoxNewProgNcGroupName"
        Me.TextBoxNewProgNcGroupName.Size = New System.Drawing.Size(296, 21)
        Me.TextBoxNewProgNcGroupName.TabIndex = 64
        Me.TextBoxNewProgNcGroupName.Text = "NewProgram"
        Me.TextBoxNewProgNcGroupName.WordWrap = False
        '
        'BtnCreateAfter
        '
        Me.BtnCreateAfter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateAfter.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateAfter.Location = New System.Drawing.Point(216, 56)
        Me.BtnCreateAfter.Name = "BtnCreateAfter"
        Me.BtnCreateAfter.Size = New System.Drawing.Size(104, 24)
        Me.BtnCreateAfter.TabIndex = 70
        Me.BtnCreateAfter.Text = "创建在目标后面"
        Me.BtnCreateAfter.UseVisualStyleBackColor = True
        '
        'BtnExit
        '
        Me.BtnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnExit.Location = New System.Drawing.Point(330, 56)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(42, 24)
        Me.BtnExit.TabIndex = 71
        Me.BtnExit.Text = "返回"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 12)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "创建之前，请先选定现有程序组或程序，作为参考目标"
        '
        'BtnCreateBefore
        '
        Me.BtnCreateBefore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateBefore.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateBefore.Location = New System.Drawing.Point(4, 56)
        Me.BtnCreateBefore.Name = "BtnCreateBefore"
        Me.BtnCreateBefore.Size = New System.Drawing.Size(104, 24)
        Me.BtnCreateBefore.TabIndex = 73
        Me.BtnCreateBefore.Text = "创建在目标前面"
        Me.BtnCreateBefore.UseVisualStyleBackColor = True
        '
        'BtnCreateInside
        '
        Me.BtnCreateInside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCreateInside.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCreateInside.Location = New System.Drawing.Point(110, 56)
        Me.BtnCreateInside.Name = "BtnCreateInside"
        Me.BtnCreateInside.Size = New System.Drawing.Size(104, 24)
        Me.BtnCreateInside.TabIndex = 74
        Me.BtnCreateInside.Text = "创建在目标里面"
        Me.BtnCreateInside.UseVisualStyleBackColor = True
        '
        'FormCreateProgGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 81)
        Me.Controls.Add(Me.BtnCreateInside)
        Me.Controls.Add(Me.BtnCreateBefore)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnCreateAfter)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TextBoxNewProgNcGroupName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCreateProgGroup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "创建程序组"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNewProgNcGroupName As System.Windows.Forms.TextBox
    Friend WithEvents BtnCreateAfter As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCreateBefore As System.Windows.Forms.Button
    Friend WithEvents BtnCreateInside As System.Windows.Forms.Button
End Class
