<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomFontLib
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
        Me.ListBoxFont = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RdbRegular = New System.Windows.Forms.RadioButton()
        Me.RdbBold = New System.Windows.Forms.RadioButton()
        Me.RdbItalic = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelColor = New System.Windows.Forms.Label()
        Me.LabelPreview = New System.Windows.Forms.Label()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxFont
        '
        Me.ListBoxFont.IntegralHeight = False
        Me.ListBoxFont.Location = New System.Drawing.Point(8, 8)
        Me.ListBoxFont.Name = "ListBoxFont"
        Me.ListBoxFont.Size = New System.Drawing.Size(200, 256)
        Me.ListBoxFont.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbRegular)
        Me.GroupBox1.Controls.Add(Me.RdbBold)
        Me.GroupBox1.Controls.Add(Me.RdbItalic)
        Me.GroupBox1.Location = New System.Drawing.Point(216, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(112, 96)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "字形"
        '
        'RdbRegular
        '
        Me.RdbRegular.AutoSize = True
        Me.RdbRegular.Checked = True
        Me.RdbRegular.TabStop = True
        Me.RdbRegular.Location = New System.Drawing.Point(10, 20)
        Me.RdbRegular.Name = "RdbRegular"
        Me.RdbRegular.TabIndex = 2
        Me.RdbRegular.Text = "常规"
        Me.RdbRegular.UseVisualStyleBackColor = True
        '
        'RdbBold
        '
        Me.RdbBold.AutoSize = True
        Me.RdbBold.Location = New System.Drawing.Point(10, 44)
        Me.RdbBold.Name = "RdbBold"
        Me.RdbBold.TabIndex = 3
        Me.RdbBold.Text = "粗体"
        Me.RdbBold.UseVisualStyleBackColor = True
        '
        'RdbItalic
        '
        Me.RdbItalic.AutoSize = True
        Me.RdbItalic.Location = New System.Drawing.Point(10, 68)
        Me.RdbItalic.Name = "RdbItalic"
        Me.RdbItalic.TabIndex = 4
        Me.RdbItalic.Text = "斜体"
        Me.RdbItalic.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(218, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "颜色："
        '
        'LabelColor
        '
        Me.LabelColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelColor.Location = New System.Drawing.Point(260, 108)
        Me.LabelColor.Name = "LabelColor"
        Me.LabelColor.Size = New System.Drawing.Size(68, 20)
        Me.LabelColor.TabIndex = 6
        '
        'LabelPreview
        '
        Me.LabelPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelPreview.Location = New System.Drawing.Point(216, 140)
        Me.LabelPreview.Name = "LabelPreview"
        Me.LabelPreview.Size = New System.Drawing.Size(112, 60)
        Me.LabelPreview.TabIndex = 7
        Me.LabelPreview.Text = "AaBb字体"
        '
        'BtnOk
        '
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.Location = New System.Drawing.Point(176, 270)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(72, 24)
        Me.BtnOk.TabIndex = 8
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(256, 270)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(72, 24)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FormCustomFontLib
        '
        Me.AcceptButton = Me.BtnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(336, 300)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.LabelPreview)
        Me.Controls.Add(Me.LabelColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ListBoxFont)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCustomFontLib"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "字库设置 (NX)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListBoxFont As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbRegular As System.Windows.Forms.RadioButton
    Friend WithEvents RdbBold As System.Windows.Forms.RadioButton
    Friend WithEvents RdbItalic As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelColor As System.Windows.Forms.Label
    Friend WithEvents LabelPreview As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
