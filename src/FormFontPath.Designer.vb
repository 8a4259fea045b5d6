<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFontPath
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFontPath))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_1L = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label_2L = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label_3L = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label_4L = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label_5L = New System.Windows.Forms.Label()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.LabelClear = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_1 = New System.Windows.Forms.Label()
        Me.Label_2 = New System.Windows.Forms.Label()
        Me.Label_3 = New System.Windows.Forms.Label()
        Me.Label_4 = New System.Windows.Forms.Label()
        Me.Label_5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox_CreateLocalFontLib = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(425, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "除源文件自带的路径外，本程序还会从以下绝对路径以及相对路径搜索字库文件"
        '
        'Label_1L
        '
        Me.Label_1L.AutoSize = True
        Me.Label_1L.Location = New System.Drawing.Point(6, 34)
        Me.Label_1L.Name = "Label_1L"
        Me.Label_1L.Size = New System.Drawing.Size(59, 12)
        Me.Label_1L.TabIndex = 1
        Me.Label_1L.Text = "绝对路径1"
        Me.Label_1L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(72, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(522, 21)
        Me.TextBox1.TabIndex = 2
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Location = New System.Drawing.Point(72, 56)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(522, 21)
        Me.TextBox2.TabIndex = 5
        '
        'Label_2L
        '
        Me.Label_2L.AutoSize = True
        Me.Label_2L.Location = New System.Drawing.Point(6, 56)
        Me.Label_2L.Name = "Label_2L"
        Me.Label_2L.Size = New System.Drawing.Size(59, 12)
        Me.Label_2L.TabIndex = 4
        Me.Label_2L.Text = "绝对路径2"
        Me.Label_2L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Location = New System.Drawing.Point(72, 78)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(522, 21)
        Me.TextBox3.TabIndex = 8
        '
        'Label_3L
        '
        Me.Label_3L.AutoSize = True
        Me.Label_3L.Location = New System.Drawing.Point(6, 78)
        Me.Label_3L.Name = "Label_3L"
        Me.Label_3L.Size = New System.Drawing.Size(59, 12)
        Me.Label_3L.TabIndex = 7
        Me.Label_3L.Text = "绝对路径3"
        Me.Label_3L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.Location = New System.Drawing.Point(72, 100)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(522, 21)
        Me.TextBox4.TabIndex = 11
        '
        'Label_4L
        '
        Me.Label_4L.AutoSize = True
        Me.Label_4L.Location = New System.Drawing.Point(6, 100)
        Me.Label_4L.Name = "Label_4L"
        Me.Label_4L.Size = New System.Drawing.Size(59, 12)
        Me.Label_4L.TabIndex = 10
        Me.Label_4L.Text = "绝对路径4"
        Me.Label_4L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox5.Location = New System.Drawing.Point(72, 122)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(522, 21)
        Me.TextBox5.TabIndex = 14
        '
        'Label_5L
        '
        Me.Label_5L.AutoSize = True
        Me.Label_5L.Location = New System.Drawing.Point(6, 122)
        Me.Label_5L.Name = "Label_5L"
        Me.Label_5L.Size = New System.Drawing.Size(59, 12)
        Me.Label_5L.TabIndex = 13
        Me.Label_5L.Text = "绝对路径5"
        Me.Label_5L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(576, 176)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(56, 26)
        Me.BtnOK.TabIndex = 16
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(576, 148)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(56, 26)
        Me.BtnCancel.TabIndex = 17
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'LabelClear
        '
        Me.LabelClear.AutoSize = True
        Me.LabelClear.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClear.Location = New System.Drawing.Point(490, 7)
        Me.LabelClear.Name = "LabelClear"
        Me.LabelClear.Size = New System.Drawing.Size(101, 12)
        Me.LabelClear.TabIndex = 18
        Me.LabelClear.Text = "清除以下备用路径"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(6, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 12)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "相对路径： 公共字库文件夹"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(170, 148)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(300, 14)
        Me.TextBox6.TabIndex = 20
        Me.TextBox6.Text = "ArcText_FontLibrary"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(480, 148)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "说明"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_1
        '
        Me.Label_1.AutoSize = True
        Me.Label_1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_1.Location = New System.Drawing.Point(598, 34)
        Me.Label_1.Name = "Label_1"
        Me.Label_1.Size = New System.Drawing.Size(29, 12)
        Me.Label_1.TabIndex = 22
        Me.Label_1.Text = "浏览"
        Me.Label_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_2
        '
        Me.Label_2.AutoSize = True
        Me.Label_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_2.Location = New System.Drawing.Point(598, 56)
        Me.Label_2.Name = "Label_2"
        Me.Label_2.Size = New System.Drawing.Size(29, 12)
        Me.Label_2.TabIndex = 23
        Me.Label_2.Text = "浏览"
        Me.Label_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_3
        '
        Me.Label_3.AutoSize = True
        Me.Label_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_3.Location = New System.Drawing.Point(598, 78)
        Me.Label_3.Name = "Label_3"
        Me.Label_3.Size = New System.Drawing.Size(29, 12)
        Me.Label_3.TabIndex = 24
        Me.Label_3.Text = "浏览"
        Me.Label_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_4
        '
        Me.Label_4.AutoSize = True
        Me.Label_4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_4.Location = New System.Drawing.Point(598, 100)
        Me.Label_4.Name = "Label_4"
        Me.Label_4.Size = New System.Drawing.Size(29, 12)
        Me.Label_4.TabIndex = 25
        Me.Label_4.Text = "浏览"
        Me.Label_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_5
        '
        Me.Label_5.AutoSize = True
        Me.Label_5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_5.Location = New System.Drawing.Point(598, 122)
        Me.Label_5.Name = "Label_5"
        Me.Label_5.Size = New System.Drawing.Size(29, 12)
        Me.Label_5.TabIndex = 26
        Me.Label_5.Text = "浏览"
        Me.Label_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(550, 1)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = " "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBox7
        '
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox7.Location = New System.Drawing.Point(170, 178)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(101, 21)
        Me.TextBox7.TabIndex = 29
        Me.TextBox7.Text = "ttsFont"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(155, 12)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "相对路径： 本地字库文件夹"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(277, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "说明"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_CreateLocalFontLib
        '
        Me.CheckBox_CreateLocalFontLib.AutoSize = True
        Me.CheckBox_CreateLocalFontLib.Checked = True
        Me.CheckBox_CreateLocalFontLib.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_CreateLocalFontLib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_CreateLocalFontLib.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBox_CreateLocalFontLib.Location = New System.Drawing.Point(320, 178)
        Me.CheckBox_CreateLocalFontLib.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_CreateLocalFontLib.Name = "CheckBox_CreateLocalFontLib"
        Me.CheckBox_CreateLocalFontLib.Size = New System.Drawing.Size(171, 16)
        Me.CheckBox_CreateLocalFontLib.TabIndex = 118
        Me.CheckBox_CreateLocalFontLib.Text = "将字库备份到ttsFont文件夹"
        Me.CheckBox_CreateLocalFontLib.UseVisualStyleBackColor = True
        '
        'FormFontPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(632, 203)
        Me.Controls.Add(Me.CheckBox_CreateLocalFontLib)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_5)
        Me.Controls.Add(Me.Label_4)
        Me.Controls.Add(Me.Label_3)
        Me.Controls.Add(Me.Label_2)
        Me.Controls.Add(Me.Label_1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabelClear)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label_5L)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label_4L)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label_3L)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label_2L)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_1L)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFontPath"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "字库搜索备用路径"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label_1L As Windows.Forms.Label
    Friend WithEvents TextBox1 As Windows.Forms.TextBox
    Friend WithEvents TextBox2 As Windows.Forms.TextBox
    Friend WithEvents Label_2L As Windows.Forms.Label
    Friend WithEvents TextBox3 As Windows.Forms.TextBox
    Friend WithEvents Label_3L As Windows.Forms.Label
    Friend WithEvents TextBox4 As Windows.Forms.TextBox
    Friend WithEvents Label_4L As Windows.Forms.Label
    Friend WithEvents TextBox5 As Windows.Forms.TextBox
    Friend WithEvents Label_5L As Windows.Forms.Label
    Friend WithEvents BtnOK As Windows.Forms.Button
    Friend WithEvents BtnCancel As Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As Windows.Forms.FolderBrowserDialog
    Friend WithEvents LabelClear As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents TextBox6 As Windows.Forms.TextBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label_1 As Windows.Forms.Label
    Friend WithEvents Label_2 As Windows.Forms.Label
    Friend WithEvents Label_3 As Windows.Forms.Label
    Friend WithEvents Label_4 As Windows.Forms.Label
    Friend WithEvents Label_5 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents TextBox7 As Windows.Forms.TextBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents CheckBox_CreateLocalFontLib As Windows.Forms.CheckBox
End Class
