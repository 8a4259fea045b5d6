<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInsertHideChar
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInsertHideChar))
        Me.BtnInsert = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxHideWidth = New System.Windows.Forms.TextBox()
        Me.RTBox = New System.Windows.Forms.RichTextBox()
        Me.TextBoxShow = New System.Windows.Forms.TextBox()
        Me.BtnZoomLarge = New System.Windows.Forms.Button()
        Me.BtnZoomReal = New System.Windows.Forms.Button()
        Me.BtnZoomSmall = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnInsert
        '
        Me.BtnInsert.Location = New System.Drawing.Point(630, 154)
        Me.BtnInsert.Name = "BtnInsert"
        Me.BtnInsert.Size = New System.Drawing.Size(106, 40)
        Me.BtnInsert.TabIndex = 2
        Me.BtnInsert.Text = "插入该字符"
        Me.BtnInsert.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(630, 367)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(106, 43)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "退出"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(641, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "字符宽度"
        '
        'TextBoxHideWidth
        '
        Me.TextBoxHideWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxHideWidth.Location = New System.Drawing.Point(630, 119)
        Me.TextBoxHideWidth.Name = "TextBoxHideWidth"
        Me.TextBoxHideWidth.Size = New System.Drawing.Size(102, 25)
        Me.TextBoxHideWidth.TabIndex = 5
        Me.TextBoxHideWidth.WordWrap = False
        '
        'RTBox
        '
        Me.RTBox.HideSelection = False
        Me.RTBox.Location = New System.Drawing.Point(4, 2)
        Me.RTBox.Margin = New System.Windows.Forms.Padding(0)
        Me.RTBox.Name = "RTBox"
        Me.RTBox.ReadOnly = True
        Me.RTBox.ShowSelectionMargin = True
        Me.RTBox.Size = New System.Drawing.Size(611, 408)
        Me.RTBox.TabIndex = 6
        Me.RTBox.Text = ""
        '
        'TextBoxShow
        '
        Me.TextBoxShow.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShow.Font = New System.Drawing.Font("宋体", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBoxShow.Location = New System.Drawing.Point(630, 2)
        Me.TextBoxShow.MaxLength = 1
        Me.TextBoxShow.Name = "TextBoxShow"
        Me.TextBoxShow.Size = New System.Drawing.Size(98, 76)
        Me.TextBoxShow.TabIndex = 7
        Me.TextBoxShow.Text = "A"
        Me.TextBoxShow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBoxShow.WordWrap = False
        '
        'BtnZoomLarge
        '
        Me.BtnZoomLarge.BackgroundImage = CType(resources.GetObject("BtnZoomLarge.BackgroundImage"), System.Drawing.Image)
        Me.BtnZoomLarge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnZoomLarge.Location = New System.Drawing.Point(660, 205)
        Me.BtnZoomLarge.Name = "BtnZoomLarge"
        Me.BtnZoomLarge.Size = New System.Drawing.Size(48, 48)
        Me.BtnZoomLarge.TabIndex = 16
        Me.BtnZoomLarge.UseVisualStyleBackColor = True
        '
        'BtnZoomReal
        '
        Me.BtnZoomReal.BackgroundImage = CType(resources.GetObject("BtnZoomReal.BackgroundImage"), System.Drawing.Image)
        Me.BtnZoomReal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnZoomReal.Location = New System.Drawing.Point(660, 259)
        Me.BtnZoomReal.Name = "BtnZoomReal"
        Me.BtnZoomReal.Size = New System.Drawing.Size(48, 48)
        Me.BtnZoomReal.TabIndex = 17
        Me.BtnZoomReal.UseVisualStyleBackColor = True
        '
        'BtnZoomSmall
        '
        Me.BtnZoomSmall.BackgroundImage = CType(resources.GetObject("BtnZoomSmall.BackgroundImage"), System.Drawing.Image)
        Me.BtnZoomSmall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnZoomSmall.Location = New System.Drawing.Point(660, 313)
        Me.BtnZoomSmall.Name = "BtnZoomSmall"
        Me.BtnZoomSmall.Size = New System.Drawing.Size(48, 48)
        Me.BtnZoomSmall.TabIndex = 18
        Me.BtnZoomSmall.UseVisualStyleBackColor = True
        '
        'FormInsertHideChar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 419)
        Me.Controls.Add(Me.BtnZoomSmall)
        Me.Controls.Add(Me.BtnZoomReal)
        Me.Controls.Add(Me.BtnZoomLarge)
        Me.Controls.Add(Me.TextBoxShow)
        Me.Controls.Add(Me.RTBox)
        Me.Controls.Add(Me.TextBoxHideWidth)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnInsert)
        Me.MinimizeBox = False
        Me.Name = "FormInsertHideChar"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "隐形字符"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnInsert As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxHideWidth As TextBox
    Friend WithEvents RTBox As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBoxShow As System.Windows.Forms.TextBox
    Friend WithEvents BtnZoomLarge As Button
    Friend WithEvents BtnZoomReal As Button
    Friend WithEvents BtnZoomSmall As Button
End Class
