<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormCreateFontShow
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Label1 = New Label()
        TextBox1 = New TextBox()
        BtnOpenParentForm = New Button()
        TextBox2 = New TextBox()
        TextBoxAddChar = New TextBox()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.BackColor = Color.MediumSlateBlue
        Label1.BorderStyle = BorderStyle.FixedSingle
        Label1.Font = New Font("宋体", 14.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(134))
        Label1.ForeColor = Color.White
        Label1.Location = New Point(158, 2)
        Label1.Name = "Label1"
        Label1.Size = New Size(36, 26)
        Label1.TabIndex = 0
        Label1.Text = "A"
        Label1.TextAlign = ContentAlignment.TopCenter
        ' 
        ' TextBox1
        ' 
        TextBox1.BackColor = Color.DarkSlateBlue
        TextBox1.BorderStyle = BorderStyle.FixedSingle
        TextBox1.Font = New Font("宋体", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        TextBox1.ForeColor = Color.WhiteSmoke
        TextBox1.Location = New Point(198, 2)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(598, 26)
        TextBox1.TabIndex = 1
        TextBox1.Text = "A"
        ' 
        ' BtnOpenParentForm
        ' 
        BtnOpenParentForm.Location = New Point(800, 2)
        BtnOpenParentForm.Name = "BtnOpenParentForm"
        BtnOpenParentForm.Size = New Size(64, 26)
        BtnOpenParentForm.TabIndex = 2
        BtnOpenParentForm.Text = "追加字符"
        BtnOpenParentForm.UseVisualStyleBackColor = True
        ' 
        ' TextBox2
        ' 
        TextBox2.BackColor = Color.MediumPurple
        TextBox2.BorderStyle = BorderStyle.FixedSingle
        TextBox2.Font = New Font("宋体", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        TextBox2.ForeColor = Color.WhiteSmoke
        TextBox2.Location = New Point(2, 2)
        TextBox2.MaxLength = 0
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New Size(152, 26)
        TextBox2.TabIndex = 3
        TextBox2.Text = "A"
        TextBox2.TextAlign = HorizontalAlignment.Right
        TextBox2.WordWrap = False
        ' 
        ' TextBoxAddChar
        ' 
        TextBoxAddChar.BackColor = SystemColors.Window
        TextBoxAddChar.BorderStyle = BorderStyle.FixedSingle
        TextBoxAddChar.Font = New Font("宋体", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(134))
        TextBoxAddChar.ForeColor = SystemColors.WindowText
        TextBoxAddChar.Location = New Point(866, 2)
        TextBoxAddChar.MaxLength = 0
        TextBoxAddChar.Name = "TextBoxAddChar"
        TextBoxAddChar.Size = New Size(150, 26)
        TextBoxAddChar.TabIndex = 4
        TextBoxAddChar.WordWrap = False
        ' 
        ' FormCreateFontShow
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1018, 31)
        Controls.Add(TextBoxAddChar)
        Controls.Add(TextBox2)
        Controls.Add(BtnOpenParentForm)
        Controls.Add(TextBox1)
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        Name = "FormCreateFontShow"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Text = "创建字库  (窗口顺序依次为：已完成字符、当前字符、待创建字符、追加字符)"
        TopMost = True
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents BtnOpenParentForm As Button
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBoxAddChar As TextBox
End Class
