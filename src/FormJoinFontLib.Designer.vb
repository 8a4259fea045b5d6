<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormJoinFontLib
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormJoinFontLib))
        Me.LabelIniLib = New System.Windows.Forms.Label()
        Me.LabelNewLib = New System.Windows.Forms.Label()
        Me.BtnJoin = New System.Windows.Forms.Button()
        Me.TextBoxIniLib = New System.Windows.Forms.TextBox()
        Me.ListBoxNewLib = New System.Windows.Forms.ListBox()
        Me.TextBoxNewLib = New System.Windows.Forms.TextBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ListBoxIniLib = New System.Windows.Forms.ListBox()
        Me.LabelNewLibBroswer = New System.Windows.Forms.Label()
        Me.LabelIniLibBroswer = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.LabelRemoveRepeatChar = New System.Windows.Forms.Label()
        Me.LabelRem = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelIniLib
        '
        Me.LabelIniLib.AutoSize = True
        Me.LabelIniLib.Location = New System.Drawing.Point(4, 6)
        Me.LabelIniLib.Name = "LabelIniLib"
        Me.LabelIniLib.Size = New System.Drawing.Size(53, 12)
        Me.LabelIniLib.TabIndex = 0
        Me.LabelIniLib.Text = "原始字库"
        Me.LabelIniLib.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelNewLib
        '
        Me.LabelNewLib.AutoSize = True
        Me.LabelNewLib.Location = New System.Drawing.Point(4, 88)
        Me.LabelNewLib.Name = "LabelNewLib"
        Me.LabelNewLib.Size = New System.Drawing.Size(41, 12)
        Me.LabelNewLib.TabIndex = 1
        Me.LabelNewLib.Text = "新字库"
        Me.LabelNewLib.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnJoin
        '
        Me.BtnJoin.Location = New System.Drawing.Point(274, 202)
        Me.BtnJoin.Name = "BtnJoin"
        Me.BtnJoin.Size = New System.Drawing.Size(70, 24)
        Me.BtnJoin.TabIndex = 2
        Me.BtnJoin.Text = "更新合并"
        Me.BtnJoin.UseVisualStyleBackColor = True
        '
        'TextBoxIniLib
        '
        Me.TextBoxIniLib.Location = New System.Drawing.Point(2, 26)
        Me.TextBoxIniLib.Name = "TextBoxIniLib"
        Me.TextBoxIniLib.ReadOnly = True
        Me.TextBoxIniLib.Size = New System.Drawing.Size(394, 21)
        Me.TextBoxIniLib.TabIndex = 4
        Me.TextBoxIniLib.WordWrap = False
        '
        'ListBoxNewLib
        '
        Me.ListBoxNewLib.FormattingEnabled = True
        Me.ListBoxNewLib.HorizontalScrollbar = True
        Me.ListBoxNewLib.ItemHeight = 12
        Me.ListBoxNewLib.Location = New System.Drawing.Point(2, 132)
        Me.ListBoxNewLib.Name = "ListBoxNewLib"
        Me.ListBoxNewLib.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBoxNewLib.Size = New System.Drawing.Size(394, 64)
        Me.ListBoxNewLib.TabIndex = 6
        '
        'TextBoxNewLib
        '
        Me.TextBoxNewLib.Location = New System.Drawing.Point(2, 108)
        Me.TextBoxNewLib.Name = "TextBoxNewLib"
        Me.TextBoxNewLib.ReadOnly = True
        Me.TextBoxNewLib.Size = New System.Drawing.Size(394, 21)
        Me.TextBoxNewLib.TabIndex = 7
        Me.TextBoxNewLib.WordWrap = False
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(348, 202)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(48, 24)
        Me.BtnExit.TabIndex = 8
        Me.BtnExit.Text = "退出"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'ListBoxIniLib
        '
        Me.ListBoxIniLib.FormattingEnabled = True
        Me.ListBoxIniLib.ItemHeight = 12
        Me.ListBoxIniLib.Location = New System.Drawing.Point(2, 50)
        Me.ListBoxIniLib.Name = "ListBoxIniLib"
        Me.ListBoxIniLib.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBoxIniLib.Size = New System.Drawing.Size(394, 28)
        Me.ListBoxIniLib.TabIndex = 9
        '
        'LabelNewLibBroswer
        '
        Me.LabelNewLibBroswer.Image = CType(resources.GetObject("LabelNewLibBroswer.Image"), System.Drawing.Image)
        Me.LabelNewLibBroswer.Location = New System.Drawing.Point(66, 84)
        Me.LabelNewLibBroswer.Name = "LabelNewLibBroswer"
        Me.LabelNewLibBroswer.Size = New System.Drawing.Size(20, 20)
        Me.LabelNewLibBroswer.TabIndex = 10
        Me.LabelNewLibBroswer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelIniLibBroswer
        '
        Me.LabelIniLibBroswer.Image = CType(resources.GetObject("LabelIniLibBroswer.Image"), System.Drawing.Image)
        Me.LabelIniLibBroswer.Location = New System.Drawing.Point(66, 2)
        Me.LabelIniLibBroswer.Name = "LabelIniLibBroswer"
        Me.LabelIniLibBroswer.Size = New System.Drawing.Size(20, 20)
        Me.LabelIniLibBroswer.TabIndex = 11
        Me.LabelIniLibBroswer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabelRemoveRepeatChar
        '
        Me.LabelRemoveRepeatChar.AutoSize = True
        Me.LabelRemoveRepeatChar.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRemoveRepeatChar.Location = New System.Drawing.Point(130, 6)
        Me.LabelRemoveRepeatChar.Name = "LabelRemoveRepeatChar"
        Me.LabelRemoveRepeatChar.Size = New System.Drawing.Size(77, 12)
        Me.LabelRemoveRepeatChar.TabIndex = 12
        Me.LabelRemoveRepeatChar.Text = "移除重复字符"
        Me.LabelRemoveRepeatChar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelRem
        '
        Me.LabelRem.AutoSize = True
        Me.LabelRem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRem.Location = New System.Drawing.Point(360, 6)
        Me.LabelRem.Name = "LabelRem"
        Me.LabelRem.Size = New System.Drawing.Size(29, 12)
        Me.LabelRem.TabIndex = 13
        Me.LabelRem.Text = "说明"
        Me.LabelRem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormJoinFontLib
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(398, 229)
        Me.Controls.Add(Me.LabelRem)
        Me.Controls.Add(Me.LabelRemoveRepeatChar)
        Me.Controls.Add(Me.LabelIniLibBroswer)
        Me.Controls.Add(Me.LabelNewLibBroswer)
        Me.Controls.Add(Me.ListBoxIniLib)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TextBoxNewLib)
        Me.Controls.Add(Me.ListBoxNewLib)
        Me.Controls.Add(Me.TextBoxIniLib)
        Me.Controls.Add(Me.BtnJoin)
        Me.Controls.Add(Me.LabelNewLib)
        Me.Controls.Add(Me.LabelIniLib)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormJoinFontLib"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "更新合并字库"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelIniLib As Label
    Friend WithEvents LabelNewLib As Label
    Friend WithEvents BtnJoin As Button
    Friend WithEvents TextBoxIniLib As TextBox
    Friend WithEvents ListBoxNewLib As ListBox
    Friend WithEvents TextBoxNewLib As TextBox
    Friend WithEvents BtnExit As Button
    Friend WithEvents ListBoxIniLib As ListBox
    Friend WithEvents LabelNewLibBroswer As Label
    Friend WithEvents LabelIniLibBroswer As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents LabelRemoveRepeatChar As Label
    Friend WithEvents LabelRem As Label
End Class
