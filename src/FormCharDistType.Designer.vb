<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCharDistType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCharDistType))
        Me.ImageList_FontJustIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStripFontJust = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FontJustMenuItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontJustMenuItem_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelEditFontDist = New System.Windows.Forms.Label()
        Me.PictureBoxCharDist = New System.Windows.Forms.PictureBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TextBoxRem = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStripFontJust.SuspendLayout()
        CType(Me.PictureBoxCharDist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList_FontJustIcon
        '
        Me.ImageList_FontJustIcon.ImageStream = CType(resources.GetObject("ImageList_FontJustIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_FontJustIcon.TransparentColor = System.Drawing.Color.White
        Me.ImageList_FontJustIcon.Images.SetKeyName(0, "top_coner.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(1, "top.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(2, "top-mid.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(3, "Mid.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(4, "bot-mid.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(5, "bot.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(6, "bot_coner.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(7, "Mid_side.png")
        '
        'ContextMenuStripFontJust
        '
        Me.ContextMenuStripFontJust.ImageScalingSize = New System.Drawing.Size(32, 24)
        Me.ContextMenuStripFontJust.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontJustMenuItem_0, Me.FontJustMenuItem_1, Me.FontJustMenuItem_2, Me.FontJustMenuItem_3, Me.FontJustMenuItem_4, Me.FontJustMenuItem_5, Me.FontJustMenuItem_6, Me.FontJustMenuItem_7})
        Me.ContextMenuStripFontJust.Name = "ContextMenuStrip1"
        Me.ContextMenuStripFontJust.ShowCheckMargin = True
        Me.ContextMenuStripFontJust.Size = New System.Drawing.Size(475, 244)
        '
        'FontJustMenuItem_0
        '
        Me.FontJustMenuItem_0.Image = CType(resources.GetObject("FontJustMenuItem_0.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_0.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_0.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_0.Name = "FontJustMenuItem_0"
        Me.FontJustMenuItem_0.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_0.Text = "排布圆通过字体顶部边角，测量点位于排布圆上 (超宽字体使用)"
        '
        'FontJustMenuItem_1
        '
        Me.FontJustMenuItem_1.Image = CType(resources.GetObject("FontJustMenuItem_1.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_1.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_1.Name = "FontJustMenuItem_1"
        Me.FontJustMenuItem_1.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_1.Text = "排布圆通过字体顶部中心，测量点位于排布圆上"
        '
        'FontJustMenuItem_2
        '
        Me.FontJustMenuItem_2.Image = CType(resources.GetObject("FontJustMenuItem_2.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_2.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_2.Name = "FontJustMenuItem_2"
        Me.FontJustMenuItem_2.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_2.Text = "排布圆通过字体中部中心，测量点位于顶部中心圆上"
        '
        'FontJustMenuItem_3
        '
        Me.FontJustMenuItem_3.BackColor = System.Drawing.SystemColors.Control
        Me.FontJustMenuItem_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FontJustMenuItem_3.Image = CType(resources.GetObject("FontJustMenuItem_3.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_3.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_3.Name = "FontJustMenuItem_3"
        Me.FontJustMenuItem_3.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_3.Text = "排布圆通过字体中部中心，测量点位于排布圆上   (推荐)"
        '
        'FontJustMenuItem_4
        '
        Me.FontJustMenuItem_4.Image = CType(resources.GetObject("FontJustMenuItem_4.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_4.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_4.Name = "FontJustMenuItem_4"
        Me.FontJustMenuItem_4.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_4.Text = "排布圆通过字体中部中心，测量点位于底部中心圆上"
        '
        'FontJustMenuItem_5
        '
        Me.FontJustMenuItem_5.Image = CType(resources.GetObject("FontJustMenuItem_5.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_5.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_5.Name = "FontJustMenuItem_5"
        Me.FontJustMenuItem_5.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_5.Text = "排布圆通过字体底部中心，测量点位于排布圆上"
        '
        'FontJustMenuItem_6
        '
        Me.FontJustMenuItem_6.Image = CType(resources.GetObject("FontJustMenuItem_6.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_6.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_6.Name = "FontJustMenuItem_6"
        Me.FontJustMenuItem_6.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_6.Text = "排布圆通过字体底部边角，测量点位于排布圆上 (超宽字体使用)"
        '
        'FontJustMenuItem_7
        '
        Me.FontJustMenuItem_7.Image = CType(resources.GetObject("FontJustMenuItem_7.Image"), System.Drawing.Image)
        Me.FontJustMenuItem_7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FontJustMenuItem_7.ImageTransparentColor = System.Drawing.Color.White
        Me.FontJustMenuItem_7.Name = "FontJustMenuItem_7"
        Me.FontJustMenuItem_7.Size = New System.Drawing.Size(474, 30)
        Me.FontJustMenuItem_7.Text = "排布圆通过字体左右两侧中心，测量点位于排布圆上 (超宽字体使用)"
        '
        'LabelEditFontDist
        '
        Me.LabelEditFontDist.BackColor = System.Drawing.SystemColors.Control
        Me.LabelEditFontDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEditFontDist.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelEditFontDist.ImageIndex = 3
        Me.LabelEditFontDist.ImageList = Me.ImageList_FontJustIcon
        Me.LabelEditFontDist.Location = New System.Drawing.Point(4, 4)
        Me.LabelEditFontDist.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelEditFontDist.Name = "LabelEditFontDist"
        Me.LabelEditFontDist.Size = New System.Drawing.Size(34, 26)
        Me.LabelEditFontDist.TabIndex = 110
        Me.LabelEditFontDist.Text = " "
        Me.LabelEditFontDist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBoxCharDist
        '
        Me.PictureBoxCharDist.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxCharDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxCharDist.Location = New System.Drawing.Point(2, 36)
        Me.PictureBoxCharDist.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxCharDist.Name = "PictureBoxCharDist"
        Me.PictureBoxCharDist.Size = New System.Drawing.Size(930, 462)
        Me.PictureBoxCharDist.TabIndex = 0
        Me.PictureBoxCharDist.TabStop = False
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(882, 6)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(50, 26)
        Me.BtnOk.TabIndex = 111
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(828, 6)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(50, 26)
        Me.BtnBack.TabIndex = 112
        Me.BtnBack.Text = "取消"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'TextBoxRem
        '
        Me.TextBoxRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRem.Location = New System.Drawing.Point(40, 8)
        Me.TextBoxRem.Name = "TextBoxRem"
        Me.TextBoxRem.ReadOnly = True
        Me.TextBoxRem.Size = New System.Drawing.Size(780, 21)
        Me.TextBoxRem.TabIndex = 113
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 508)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(599, 12)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "注： 1-顶部边角半径  2-顶部中心半径  3-侧边中心半径  4-整体中心半径  5-底部边角半径  6-底部中心半径"
        '
        'FormCharDistType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 529)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxRem)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LabelEditFontDist)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.PictureBoxCharDist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCharDistType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "排布圆以及测量点选择"
        Me.ContextMenuStripFontJust.ResumeLayout(False)
        CType(Me.PictureBoxCharDist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBoxCharDist As PictureBox
    Friend WithEvents LabelEditFontDist As Label
    Friend WithEvents ImageList_FontJustIcon As ImageList
    Friend WithEvents ContextMenuStripFontJust As ContextMenuStrip
    Friend WithEvents FontJustMenuItem_0 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_1 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_2 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_3 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_4 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_5 As ToolStripMenuItem
    Friend WithEvents FontJustMenuItem_6 As ToolStripMenuItem
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents TextBoxRem As TextBox
    Friend WithEvents FontJustMenuItem_7 As ToolStripMenuItem
    Friend WithEvents Label1 As Label
End Class
