<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCamMoreSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCamMoreSetup))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxUsePartType = New System.Windows.Forms.ComboBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ChK_OpenPathStartEvent = New System.Windows.Forms.CheckBox()
        Me.ChK_OpenPathEndEvent = New System.Windows.Forms.CheckBox()
        Me.Cmb_ProjVect = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelProjVect = New System.Windows.Forms.Panel()
        Me.LabelDisplayProjVect = New System.Windows.Forms.Label()
        Me.BtnLine = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnPoint = New System.Windows.Forms.Button()
        Me.PanelMachineSetup = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBoxNormalDalbezoClampAngle = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxFaceTolearnce = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxTolearnceScale = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelProjVect.SuspendLayout()
        Me.PanelMachineSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "部件范围(边界驱动)"
        '
        'ComboBoxUsePartType
        '
        Me.ComboBoxUsePartType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUsePartType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxUsePartType.FormattingEnabled = True
        Me.ComboBoxUsePartType.Items.AddRange(New Object() {"关闭", "部件最大边界环", "部件全部边界环"})
        Me.ComboBoxUsePartType.Location = New System.Drawing.Point(122, 4)
        Me.ComboBoxUsePartType.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxUsePartType.Name = "ComboBoxUsePartType"
        Me.ComboBoxUsePartType.Size = New System.Drawing.Size(176, 20)
        Me.ComboBoxUsePartType.TabIndex = 68
        '
        'BtnOk
        '
        Me.BtnOk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnOk.Location = New System.Drawing.Point(268, 226)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(40, 24)
        Me.BtnOk.TabIndex = 70
        Me.BtnOk.Text = "确定"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(223, 226)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(40, 24)
        Me.BtnCancel.TabIndex = 69
        Me.BtnCancel.Text = "返回"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'ChK_OpenPathStartEvent
        '
        Me.ChK_OpenPathStartEvent.AutoSize = True
        Me.ChK_OpenPathStartEvent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChK_OpenPathStartEvent.Location = New System.Drawing.Point(4, 34)
        Me.ChK_OpenPathStartEvent.Name = "ChK_OpenPathStartEvent"
        Me.ChK_OpenPathStartEvent.Size = New System.Drawing.Size(117, 16)
        Me.ChK_OpenPathStartEvent.TabIndex = 73
        Me.ChK_OpenPathStartEvent.Text = "打开刀轨开始事件"
        Me.ChK_OpenPathStartEvent.UseVisualStyleBackColor = True
        '
        'ChK_OpenPathEndEvent
        '
        Me.ChK_OpenPathEndEvent.AutoSize = True
        Me.ChK_OpenPathEndEvent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChK_OpenPathEndEvent.Location = New System.Drawing.Point(132, 34)
        Me.ChK_OpenPathEndEvent.Name = "ChK_OpenPathEndEvent"
        Me.ChK_OpenPathEndEvent.Size = New System.Drawing.Size(117, 16)
        Me.ChK_OpenPathEndEvent.TabIndex = 74
        Me.ChK_OpenPathEndEvent.Text = "打开刀轨结束事件"
        Me.ChK_OpenPathEndEvent.UseVisualStyleBackColor = True
        '
        'Cmb_ProjVect
        '
        Me.Cmb_ProjVect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_ProjVect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmb_ProjVect.FormattingEnabled = True
        Me.Cmb_ProjVect.Items.AddRange(New Object() {"-ZM方向(当前MCS内)", "指定矢量", "刀轴", "远离点", "朝向点", "远离直线", "朝向直线"})
        Me.Cmb_ProjVect.Location = New System.Drawing.Point(62, 4)
        Me.Cmb_ProjVect.Margin = New System.Windows.Forms.Padding(2)
        Me.Cmb_ProjVect.Name = "Cmb_ProjVect"
        Me.Cmb_ProjVect.Size = New System.Drawing.Size(238, 20)
        Me.Cmb_ProjVect.TabIndex = 76
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "投影矢量"
        '
        'PanelProjVect
        '
        Me.PanelProjVect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelProjVect.Controls.Add(Me.LabelDisplayProjVect)
        Me.PanelProjVect.Controls.Add(Me.BtnLine)
        Me.PanelProjVect.Controls.Add(Me.BtnPoint)
        Me.PanelProjVect.Controls.Add(Me.Cmb_ProjVect)
        Me.PanelProjVect.Controls.Add(Me.Label2)
        Me.PanelProjVect.Location = New System.Drawing.Point(2, 2)
        Me.PanelProjVect.Name = "PanelProjVect"
        Me.PanelProjVect.Size = New System.Drawing.Size(306, 70)
        Me.PanelProjVect.TabIndex = 77
        '
        'LabelDisplayProjVect
        '
        Me.LabelDisplayProjVect.AutoSize = True
        Me.LabelDisplayProjVect.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDisplayProjVect.Location = New System.Drawing.Point(132, 48)
        Me.LabelDisplayProjVect.Name = "LabelDisplayProjVect"
        Me.LabelDisplayProjVect.Size = New System.Drawing.Size(77, 12)
        Me.LabelDisplayProjVect.TabIndex = 81
        Me.LabelDisplayProjVect.Text = "显示投影矢量"
        '
        'BtnLine
        '
        Me.BtnLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnLine.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnLine.ImageIndex = 3
        Me.BtnLine.ImageList = Me.ImageList1
        Me.BtnLine.Location = New System.Drawing.Point(262, 30)
        Me.BtnLine.Name = "BtnLine"
        Me.BtnLine.Size = New System.Drawing.Size(38, 34)
        Me.BtnLine.TabIndex = 80
        Me.BtnLine.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "起点.PNG")
        Me.ImageList1.Images.SetKeyName(1, "终点.PNG")
        Me.ImageList1.Images.SetKeyName(2, "添加终点.PNG")
        Me.ImageList1.Images.SetKeyName(3, "矢量.PNG")
        Me.ImageList1.Images.SetKeyName(4, "删除终点.PNG")
        Me.ImageList1.Images.SetKeyName(5, "Delete.bmp")
        Me.ImageList1.Images.SetKeyName(6, "起点2.PNG")
        Me.ImageList1.Images.SetKeyName(7, "终点2.PNG")
        Me.ImageList1.Images.SetKeyName(8, "添加终点2.PNG")
        Me.ImageList1.Images.SetKeyName(9, "矢量2.PNG")
        Me.ImageList1.Images.SetKeyName(10, "添加终点A.PNG")
        Me.ImageList1.Images.SetKeyName(11, "修改终点A.PNG")
        Me.ImageList1.Images.SetKeyName(12, "删除终点A.PNG")
        Me.ImageList1.Images.SetKeyName(13, "向上.PNG")
        Me.ImageList1.Images.SetKeyName(14, "向下.PNG")
        Me.ImageList1.Images.SetKeyName(15, "显示.PNG")
        Me.ImageList1.Images.SetKeyName(16, "清空所有点.PNG")
        '
        'BtnPoint
        '
        Me.BtnPoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPoint.ImageIndex = 10
        Me.BtnPoint.ImageList = Me.ImageList1
        Me.BtnPoint.Location = New System.Drawing.Point(220, 30)
        Me.BtnPoint.Name = "BtnPoint"
        Me.BtnPoint.Size = New System.Drawing.Size(38, 34)
        Me.BtnPoint.TabIndex = 79
        Me.BtnPoint.UseVisualStyleBackColor = True
        '
        'PanelMachineSetup
        '
        Me.PanelMachineSetup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMachineSetup.Controls.Add(Me.Label1)
        Me.PanelMachineSetup.Controls.Add(Me.ComboBoxUsePartType)
        Me.PanelMachineSetup.Controls.Add(Me.ChK_OpenPathStartEvent)
        Me.PanelMachineSetup.Controls.Add(Me.ChK_OpenPathEndEvent)
        Me.PanelMachineSetup.Location = New System.Drawing.Point(2, 78)
        Me.PanelMachineSetup.Name = "PanelMachineSetup"
        Me.PanelMachineSetup.Size = New System.Drawing.Size(306, 60)
        Me.PanelMachineSetup.TabIndex = 78
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 146)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(125, 12)
        Me.Label26.TabIndex = 79
        Me.Label26.Text = "法向活字槽退刀斜坡角"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxNormalDalbezoClampAngle
        '
        Me.TextBoxNormalDalbezoClampAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNormalDalbezoClampAngle.Location = New System.Drawing.Point(134, 144)
        Me.TextBoxNormalDalbezoClampAngle.Name = "TextBoxNormalDalbezoClampAngle"
        Me.TextBoxNormalDalbezoClampAngle.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxNormalDalbezoClampAngle.TabIndex = 80
        Me.TextBoxNormalDalbezoClampAngle.Text = "0.5"
        Me.TextBoxNormalDalbezoClampAngle.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 12)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "加工曲面轮廓内外公差："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFaceTolearnce
        '
        Me.TextBoxFaceTolearnce.BackColor = System.Drawing.SystemColors.Info
        Me.TextBoxFaceTolearnce.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxFaceTolearnce.Location = New System.Drawing.Point(224, 196)
        Me.TextBoxFaceTolearnce.Name = "TextBoxFaceTolearnce"
        Me.TextBoxFaceTolearnce.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxFaceTolearnce.TabIndex = 82
        Me.TextBoxFaceTolearnce.Text = "0.01"
        Me.ToolTip1.SetToolTip(Me.TextBoxFaceTolearnce, "此处的加工曲面内外轮廓的最终精度，和""自定义切削参数""界面中的加工曲面公差是一致的")
        Me.TextBoxFaceTolearnce.WordWrap = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "用于驱动刀轨时"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label4, "为了加快速度，创建驱动刀轨时，面轮廓精度可适当放大，不影响最终精度。推荐值0.15")
        '
        'TextBoxTolearnceScale
        '
        Me.TextBoxTolearnceScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTolearnceScale.Location = New System.Drawing.Point(98, 196)
        Me.TextBoxTolearnceScale.Name = "TextBoxTolearnceScale"
        Me.TextBoxTolearnceScale.Size = New System.Drawing.Size(60, 21)
        Me.TextBoxTolearnceScale.TabIndex = 84
        Me.TextBoxTolearnceScale.Text = "0.15"
        Me.ToolTip1.SetToolTip(Me.TextBoxTolearnceScale, "为了加快速度，创建驱动刀轨时，面轮廓精度可适当放大，不影响最终精度。推荐值0.15")
        Me.TextBoxTolearnceScale.WordWrap = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 60000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "小提示"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(166, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "最终公差"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormCamMoreSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 251)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxTolearnceScale)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxFaceTolearnce)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TextBoxNormalDalbezoClampAngle)
        Me.Controls.Add(Me.PanelMachineSetup)
        Me.Controls.Add(Me.PanelProjVect)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCamMoreSetup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "更多设置"
        Me.PanelProjVect.ResumeLayout(False)
        Me.PanelProjVect.PerformLayout()
        Me.PanelMachineSetup.ResumeLayout(False)
        Me.PanelMachineSetup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxUsePartType As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ChK_OpenPathStartEvent As System.Windows.Forms.CheckBox
    Friend WithEvents ChK_OpenPathEndEvent As System.Windows.Forms.CheckBox
    Friend WithEvents Cmb_ProjVect As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelProjVect As System.Windows.Forms.Panel
    Friend WithEvents PanelMachineSetup As System.Windows.Forms.Panel
    Friend WithEvents BtnLine As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BtnPoint As System.Windows.Forms.Button
    Friend WithEvents LabelDisplayProjVect As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNormalDalbezoClampAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFaceTolearnce As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTolearnceScale As System.Windows.Forms.TextBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
