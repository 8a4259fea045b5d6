Partial Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.RdBLinBlock_Right.UseVisualStyleBackColor = True
        Me.RdBLinBlock_Mid.AutoSize = True
        Me.RdBLinBlock_Mid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinBlock_Mid.Location = New System.Drawing.Point(70, 114)
        Me.RdBLinBlock_Mid.Name = "RdBLinBlock_Mid"
        Me.RdBLinBlock_Mid.Size = New System.Drawing.Size(46, 16)
        Me.RdBLinBlock_Mid.TabIndex = 32
        Me.RdBLinBlock_Mid.TabStop = True
        Me.RdBLinBlock_Mid.Text = "中部"
        Me.RdBLinBlock_Mid.UseVisualStyleBackColor = True
        Me.Lbl_Default.AutoSize = True
        Me.Lbl_Default.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbl_Default.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Lbl_Default.Location = New System.Drawing.Point(80, 138)
        Me.Lbl_Default.Name = "Lbl_Default"
        Me.Lbl_Default.Size = New System.Drawing.Size(17, 12)
        Me.Lbl_Default.TabIndex = 31
        Me.Lbl_Default.Text = "**"
        Me.Lbl_Default.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Lbl_Default, "通过两点确定周向偏移量")
        Me.TextBox_BlockDefault.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_BlockDefault.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_BlockDefault.ForeColor = System.Drawing.Color.White
        Me.TextBox_BlockDefault.Location = New System.Drawing.Point(102, 136)
        Me.TextBox_BlockDefault.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_BlockDefault.Name = "TextBox_BlockDefault"
        Me.TextBox_BlockDefault.Size = New System.Drawing.Size(80, 21)
        Me.TextBox_BlockDefault.TabIndex = 30
        Me.TextBox_BlockDefault.Text = "0"
        Me.RdBLinDefault.AutoSize = True
        Me.RdBLinDefault.Checked = True
        Me.RdBLinDefault.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinDefault.Location = New System.Drawing.Point(134, 18)
        Me.RdBLinDefault.Name = "RdBLinDefault"
        Me.RdBLinDefault.Size = New System.Drawing.Size(46, 16)
        Me.RdBLinDefault.TabIndex = 7
        Me.RdBLinDefault.TabStop = True
        Me.RdBLinDefault.Text = "复合"
        Me.RdBLinDefault.UseVisualStyleBackColor = True
        Me.RdBLinBlock_Left.AutoSize = True
        Me.RdBLinBlock_Left.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinBlock_Left.Location = New System.Drawing.Point(4, 114)
        Me.RdBLinBlock_Left.Name = "RdBLinBlock_Left"
        Me.RdBLinBlock_Left.Size = New System.Drawing.Size(46, 16)
        Me.RdBLinBlock_Left.TabIndex = 6
        Me.RdBLinBlock_Left.TabStop = True
        Me.RdBLinBlock_Left.Text = "左侧"
        Me.RdBLinBlock_Left.UseVisualStyleBackColor = True
        Me.RdBLinMid.AutoSize = True
        Me.RdBLinMid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinMid.Location = New System.Drawing.Point(48, 18)
        Me.RdBLinMid.Name = "RdBLinMid"
        Me.RdBLinMid.Size = New System.Drawing.Size(34, 16)
        Me.RdBLinMid.TabIndex = 5
        Me.RdBLinMid.TabStop = True
        Me.RdBLinMid.Text = "中"
        Me.RdBLinMid.UseVisualStyleBackColor = True
        Me.RdBLinRight.AutoSize = True
        Me.RdBLinRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinRight.Location = New System.Drawing.Point(92, 18)
        Me.RdBLinRight.Name = "RdBLinRight"
        Me.RdBLinRight.Size = New System.Drawing.Size(34, 16)
        Me.RdBLinRight.TabIndex = 4
        Me.RdBLinRight.TabStop = True
        Me.RdBLinRight.Text = "右"
        Me.RdBLinRight.UseVisualStyleBackColor = True
        Me.RdBLinLeft.AutoSize = True
        Me.RdBLinLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBLinLeft.Location = New System.Drawing.Point(4, 18)
        Me.RdBLinLeft.Name = "RdBLinLeft"
        Me.RdBLinLeft.Size = New System.Drawing.Size(34, 16)
        Me.RdBLinLeft.TabIndex = 3
        Me.RdBLinLeft.TabStop = True
        Me.RdBLinLeft.Text = "左"
        Me.RdBLinLeft.UseVisualStyleBackColor = True
        Me.GroupBoxAlign.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxAlign.Controls.Add(Me.RdBDist)
        Me.GroupBoxAlign.Controls.Add(Me.RdBRadLine)
        Me.GroupBoxAlign.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxAlign.Location = New System.Drawing.Point(2, 692)
        Me.GroupBoxAlign.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxAlign.Name = "GroupBoxAlign"
        Me.GroupBoxAlign.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxAlign.Size = New System.Drawing.Size(186, 62)
        Me.GroupBoxAlign.TabIndex = 20
        Me.GroupBoxAlign.TabStop = False
        Me.GroupBoxAlign.Text = "各行字间距变化情况"
        Me.RdBDist.AutoSize = True
        Me.RdBDist.Checked = True
        Me.RdBDist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBDist.Location = New System.Drawing.Point(4, 38)
        Me.RdBDist.Name = "RdBDist"
        Me.RdBDist.Size = New System.Drawing.Size(130, 16)
        Me.RdBDist.TabIndex = 3
        Me.RdBDist.TabStop = True
        Me.RdBDist.Text = "各行字间距保持不变"
        Me.RdBDist.UseVisualStyleBackColor = True
        Me.RdBRadLine.AutoSize = True
        Me.RdBRadLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBRadLine.Location = New System.Drawing.Point(4, 16)
        Me.RdBRadLine.Name = "RdBRadLine"
        Me.RdBRadLine.Size = New System.Drawing.Size(166, 16)
        Me.RdBRadLine.TabIndex = 2
        Me.RdBRadLine.TabStop = True
        Me.RdBRadLine.Text = "各行字间距随半径自然变化"
        Me.RdBRadLine.UseVisualStyleBackColor = True
        Me.GroupBoxMth.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxMth.Controls.Add(Me.LabelRadialRefRtBoxIndex)
        Me.GroupBoxMth.Controls.Add(Me.CheckBoxCylinder)
        Me.GroupBoxMth.Controls.Add(Me.LabelRadArc)
        Me.GroupBoxMth.Controls.Add(Me.LabelTotalLocateByPt)
        Me.GroupBoxMth.Controls.Add(Me.Label46)
        Me.GroupBoxMth.Controls.Add(Me.LabelRadLocation)
        Me.GroupBoxMth.Controls.Add(Me.Label44)
        Me.GroupBoxMth.Controls.Add(Me.LabelThisRadLocation)
        Me.GroupBoxMth.Controls.Add(Me.Label39)
        Me.GroupBoxMth.Controls.Add(Me.Label_Totalangle2)
        Me.GroupBoxMth.Controls.Add(Me.Label_Totalangle1)
        Me.GroupBoxMth.Controls.Add(Me.TextBox_TotalAngle)
        Me.GroupBoxMth.Controls.Add(Me.Label53)
        Me.GroupBoxMth.Controls.Add(Me.Label54)
        Me.GroupBoxMth.Controls.Add(Me.Label55)
        Me.GroupBoxMth.Controls.Add(Me.TextBox_AllRadius)
        Me.GroupBoxMth.Controls.Add(Me.Label56)
        Me.GroupBoxMth.Controls.Add(Me.LabelSelectArc)
        Me.GroupBoxMth.Controls.Add(Me.Label48)
        Me.GroupBoxMth.Controls.Add(Me.Label42)
        Me.GroupBoxMth.Controls.Add(Me.Label45)
        Me.GroupBoxMth.Controls.Add(Me.TextBox_DelatRad)
        Me.GroupBoxMth.Controls.Add(Me.LabelDelatRad)
        Me.GroupBoxMth.Controls.Add(Me.Label40)
        Me.GroupBoxMth.Controls.Add(Me.TextBox_RotAngle)
        Me.GroupBoxMth.Controls.Add(Me.Label31)
        Me.GroupBoxMth.Controls.Add(Me.Rdb_Ini)
        Me.GroupBoxMth.Controls.Add(Me.TextBoxRadius)
        Me.GroupBoxMth.Controls.Add(Me.Label2)
        Me.GroupBoxMth.Controls.Add(Me.RdB_Line)
        Me.GroupBoxMth.Controls.Add(Me.RdB_Arc)
        Me.GroupBoxMth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxMth.Location = New System.Drawing.Point(2, 240)
        Me.GroupBoxMth.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxMth.Name = "GroupBoxMth"
        Me.GroupBoxMth.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxMth.Size = New System.Drawing.Size(186, 144)
        Me.GroupBoxMth.TabIndex = 100
        Me.GroupBoxMth.TabStop = False
        Me.GroupBoxMth.Text = "字体排列方式"
        Me.LabelRadialRefRtBoxIndex.AutoSize = True
        Me.LabelRadialRefRtBoxIndex.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRadialRefRtBoxIndex.Location = New System.Drawing.Point(86, 98)
        Me.LabelRadialRefRtBoxIndex.Name = "LabelRadialRefRtBoxIndex"
        Me.LabelRadialRefRtBoxIndex.Size = New System.Drawing.Size(29, 12)
        Me.LabelRadialRefRtBoxIndex.TabIndex = 118
        Me.LabelRadialRefRtBoxIndex.Text = "03区"
        Me.LabelRadialRefRtBoxIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBoxCylinder.AutoSize = True
        Me.CheckBoxCylinder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxCylinder.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBoxCylinder.Location = New System.Drawing.Point(90, 22)
        Me.CheckBoxCylinder.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxCylinder.Name = "CheckBoxCylinder"
        Me.CheckBoxCylinder.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxCylinder.TabIndex = 117
        Me.CheckBoxCylinder.Text = "柱面"
        Me.CheckBoxCylinder.UseVisualStyleBackColor = True
        Me.LabelRadArc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRadArc.ImageIndex = 0
        Me.LabelRadArc.ImageList = Me.ImageList1
        Me.LabelRadArc.Location = New System.Drawing.Point(38, 118)
        Me.LabelRadArc.Name = "LabelRadArc"
        Me.LabelRadArc.Size = New System.Drawing.Size(20, 20)
        Me.LabelRadArc.TabIndex = 116
        Me.LabelRadArc.Text = "  "
        Me.LabelRadArc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelRadArc, "非关联圆弧 - 选择对象是圆弧。若选多个圆弧，则半径取平均值，角度以第一个圆弧为准。 鼠标右键可更改对齐位置")
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "圆弧_中定位A.png")
        Me.ImageList1.Images.SetKeyName(1, "圆弧_左A定位.png")
        Me.ImageList1.Images.SetKeyName(2, "圆弧_右定位.png")
        Me.ImageList1.Images.SetKeyName(3, "关联圆弧_左A.png")
        Me.ImageList1.Images.SetKeyName(4, "关联圆弧_左B.png")
        Me.ImageList1.Images.SetKeyName(5, "关联圆弧_中A.png")
        Me.ImageList1.Images.SetKeyName(6, "关联圆弧_中B.png")
        Me.ImageList1.Images.SetKeyName(7, "关联圆弧_右A.png")
        Me.ImageList1.Images.SetKeyName(8, "关联圆弧_右B.png")
        Me.ImageList1.Images.SetKeyName(9, "侧模上表面_没选20.png")
        Me.ImageList1.Images.SetKeyName(10, "侧模上表面_已选20.png")
        Me.ImageList1.Images.SetKeyName(11, "侧模下表面_没选20.png")
        Me.ImageList1.Images.SetKeyName(12, "侧模下表面_已选20.png")
        Me.LabelTotalLocateByPt.AutoSize = True
        Me.LabelTotalLocateByPt.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTotalLocateByPt.ForeColor = System.Drawing.Color.Maroon
        Me.LabelTotalLocateByPt.Location = New System.Drawing.Point(63, 50)
        Me.LabelTotalLocateByPt.Name = "LabelTotalLocateByPt"
        Me.LabelTotalLocateByPt.Size = New System.Drawing.Size(11, 12)
        Me.LabelTotalLocateByPt.TabIndex = 115
        Me.LabelTotalLocateByPt.Text = "*"
        Me.LabelTotalLocateByPt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelTotalLocateByPt, "通过一个点设置整体半径和整体角度")
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(142, 98)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 12)
        Me.Label46.TabIndex = 114
        Me.Label46.Text = "再偏移"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelRadLocation.AutoSize = True
        Me.LabelRadLocation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelRadLocation.Location = New System.Drawing.Point(114, 98)
        Me.LabelRadLocation.Name = "LabelRadLocation"
        Me.LabelRadLocation.Size = New System.Drawing.Size(29, 12)
        Me.LabelRadLocation.TabIndex = 113
        Me.LabelRadLocation.Text = "中径"
        Me.LabelRadLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(56, 98)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 112
        Me.Label44.Text = "对齐"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelThisRadLocation.AutoSize = True
        Me.LabelThisRadLocation.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelThisRadLocation.Location = New System.Drawing.Point(28, 98)
        Me.LabelThisRadLocation.Name = "LabelThisRadLocation"
        Me.LabelThisRadLocation.Size = New System.Drawing.Size(29, 12)
        Me.LabelThisRadLocation.TabIndex = 111
        Me.LabelThisRadLocation.Text = "中径"
        Me.LabelThisRadLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(2, 98)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 110
        Me.Label39.Text = "本区"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_Totalangle2.AutoSize = True
        Me.Label_Totalangle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Totalangle2.ForeColor = System.Drawing.Color.Maroon
        Me.Label_Totalangle2.Location = New System.Drawing.Point(98, 56)
        Me.Label_Totalangle2.Name = "Label_Totalangle2"
        Me.Label_Totalangle2.Size = New System.Drawing.Size(17, 12)
        Me.Label_Totalangle2.TabIndex = 47
        Me.Label_Totalangle2.Text = "**"
        Me.Label_Totalangle2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_Totalangle2, "分别选取参考点和目标点来设置整体角度")
        Me.Label_Totalangle1.AutoSize = True
        Me.Label_Totalangle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_Totalangle1.ForeColor = System.Drawing.Color.Maroon
        Me.Label_Totalangle1.Location = New System.Drawing.Point(80, 56)
        Me.Label_Totalangle1.Name = "Label_Totalangle1"
        Me.Label_Totalangle1.Size = New System.Drawing.Size(11, 12)
        Me.Label_Totalangle1.TabIndex = 46
        Me.Label_Totalangle1.Text = "*"
        Me.Label_Totalangle1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_Totalangle1, "选取一个目标点设置整体角度，参考点默认为平均半径端点")
        Me.TextBox_TotalAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_TotalAngle.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_TotalAngle.Location = New System.Drawing.Point(136, 56)
        Me.TextBox_TotalAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_TotalAngle.MaxLength = 0
        Me.TextBox_TotalAngle.Name = "TextBox_TotalAngle"
        Me.TextBox_TotalAngle.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_TotalAngle.TabIndex = 45
        Me.TextBox_TotalAngle.Text = "0"
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label53.ImageIndex = 1
        Me.Label53.ImageList = Me.ImageList1
        Me.Label53.Location = New System.Drawing.Point(58, 70)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(20, 20)
        Me.Label53.TabIndex = 44
        Me.Label53.Text = "  "
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label53, "非关联圆弧 - 选择整体排布圆弧。若选多个圆弧，则半径取平均值，角度以第一个圆弧为准。 鼠标右键可更改对齐位置")
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Maroon
        Me.Label54.Location = New System.Drawing.Point(100, 72)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 12)
        Me.Label54.TabIndex = 43
        Me.Label54.Text = "**"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label54, "通过两个点的径向增量修改整体半径")
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Maroon
        Me.Label55.Location = New System.Drawing.Point(86, 72)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(11, 12)
        Me.Label55.TabIndex = 42
        Me.Label55.Text = "*"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label55, "通过一个点设置整体半径")
        Me.TextBox_AllRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_AllRadius.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_AllRadius.Location = New System.Drawing.Point(120, 70)
        Me.TextBox_AllRadius.Name = "TextBox_AllRadius"
        Me.TextBox_AllRadius.ReadOnly = True
        Me.TextBox_AllRadius.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_AllRadius.TabIndex = 41
        Me.TextBox_AllRadius.Text = "300"
        Me.Label56.AutoSize = True
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label56.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Maroon
        Me.Label56.Location = New System.Drawing.Point(2, 72)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 12)
        Me.Label56.TabIndex = 40
        Me.Label56.Text = "整体半径"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelSelectArc.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectArc.ImageIndex = 3
        Me.LabelSelectArc.ImageList = Me.ImageList1
        Me.LabelSelectArc.Location = New System.Drawing.Point(62, 118)
        Me.LabelSelectArc.Name = "LabelSelectArc"
        Me.LabelSelectArc.Size = New System.Drawing.Size(20, 20)
        Me.LabelSelectArc.TabIndex = 38
        Me.LabelSelectArc.Text = "  "
        Me.LabelSelectArc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectArc, "关联圆弧 - 选择对象是圆弧。若选多个圆弧，则半径取平均值，角度以第一个圆弧为准。 鼠标右键可更改对齐位置")
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label48.Location = New System.Drawing.Point(100, 120)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(17, 12)
        Me.Label48.TabIndex = 37
        Me.Label48.Text = "**"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label48, "通过两个点的径向增量修改半径")
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(2, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 36
        Me.Label42.Text = "整体角度"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Maroon
        Me.Label45.Location = New System.Drawing.Point(100, 50)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 12)
        Me.Label45.TabIndex = 29
        Me.Label45.Text = "**"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label45, "分别选取参考点和目标点来设置排布角度")
        Me.TextBox_DelatRad.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBox_DelatRad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_DelatRad.ForeColor = System.Drawing.Color.White
        Me.TextBox_DelatRad.Location = New System.Drawing.Point(146, 121)
        Me.TextBox_DelatRad.Name = "TextBox_DelatRad"
        Me.TextBox_DelatRad.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_DelatRad.TabIndex = 28
        Me.TextBox_DelatRad.Text = "0"
        Me.LabelDelatRad.AutoSize = True
        Me.LabelDelatRad.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelDelatRad.Location = New System.Drawing.Point(17, 124)
        Me.LabelDelatRad.Name = "LabelDelatRad"
        Me.LabelDelatRad.Size = New System.Drawing.Size(53, 12)
        Me.LabelDelatRad.TabIndex = 27
        Me.LabelDelatRad.Text = "相对半径"
        Me.LabelDelatRad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelDelatRad, "排布半径指的是本区的绝对排布半径，相对半径指的是本区排布半径相对于主区或其他区的距离(注意！主区只有绝对半径)")
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.Location = New System.Drawing.Point(86, 120)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(11, 12)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "*"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label40, "通过一个点设置半径")
        Me.TextBox_RotAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_RotAngle.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_RotAngle.Location = New System.Drawing.Point(120, 48)
        Me.TextBox_RotAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_RotAngle.MaxLength = 0
        Me.TextBox_RotAngle.Name = "TextBox_RotAngle"
        Me.TextBox_RotAngle.Size = New System.Drawing.Size(62, 21)
        Me.TextBox_RotAngle.TabIndex = 16
        Me.TextBox_RotAngle.Text = "0"
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Maroon
        Me.Label31.Location = New System.Drawing.Point(86, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 12)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "*"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label31, "选取一个目标点设置排布角度，参考点默认为一区的周向零点")
        Me.Rdb_Ini.Appearance = System.Windows.Forms.Appearance.Button
        Me.Rdb_Ini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Rdb_Ini.ForeColor = System.Drawing.Color.Maroon
        Me.Rdb_Ini.Location = New System.Drawing.Point(142, 18)
        Me.Rdb_Ini.Name = "Rdb_Ini"
        Me.Rdb_Ini.Size = New System.Drawing.Size(40, 24)
        Me.Rdb_Ini.TabIndex = 14
        Me.Rdb_Ini.Text = "水平"
        Me.Rdb_Ini.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Rdb_Ini.UseVisualStyleBackColor = True
        Me.TextBoxRadius.BackColor = System.Drawing.Color.SlateBlue
        Me.TextBoxRadius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxRadius.ForeColor = System.Drawing.Color.White
        Me.TextBoxRadius.Location = New System.Drawing.Point(120, 118)
        Me.TextBoxRadius.Name = "TextBoxRadius"
        Me.TextBoxRadius.Size = New System.Drawing.Size(62, 21)
        Me.TextBoxRadius.TabIndex = 6
        Me.TextBoxRadius.Text = "1"
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "半径"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label2, "排布半径指的是本区的绝对排布半径，相对半径指的是本区排布半径相对于主区或其他区的距离(注意！主区只有绝对半径)")
        Me.RdB_Line.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdB_Line.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RdB_Line.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdB_Line.ForeColor = System.Drawing.Color.Maroon
        Me.RdB_Line.Location = New System.Drawing.Point(46, 18)
        Me.RdB_Line.Name = "RdB_Line"
        Me.RdB_Line.Size = New System.Drawing.Size(40, 24)
        Me.RdB_Line.TabIndex = 1
        Me.RdB_Line.Text = "直线"
        Me.RdB_Line.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RdB_Line.UseVisualStyleBackColor = True
        Me.RdB_Arc.Appearance = System.Windows.Forms.Appearance.Button
        Me.RdB_Arc.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RdB_Arc.Checked = True
        Me.RdB_Arc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdB_Arc.ForeColor = System.Drawing.Color.Maroon
        Me.RdB_Arc.Location = New System.Drawing.Point(2, 18)
        Me.RdB_Arc.Name = "RdB_Arc"
        Me.RdB_Arc.Size = New System.Drawing.Size(40, 24)
        Me.RdB_Arc.TabIndex = 0
        Me.RdB_Arc.TabStop = True
        Me.RdB_Arc.Text = "圆弧排列"
        Me.RdB_Arc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RdB_Arc.UseVisualStyleBackColor = True
        Me.GroupBoxOut.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxOut.Controls.Add(Me.LabelHilightTireFace)
        Me.GroupBoxOut.Controls.Add(Me.LabelTextPart)
        Me.GroupBoxOut.Controls.Add(Me.LabelPickupBottomFace)
        Me.GroupBoxOut.Controls.Add(Me.LabelPickupTopFace)
        Me.GroupBoxOut.Controls.Add(Me.LabelCopyText)
        Me.GroupBoxOut.Controls.Add(Me.LabelSelectNowFace)
        Me.GroupBoxOut.Controls.Add(Me.BtnPickUpCurveText)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart10)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart9)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart8)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart7)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart6)
        Me.GroupBoxOut.Controls.Add(Me.LabelSetupPreview)
        Me.GroupBoxOut.Controls.Add(Me.CheckBoxPreview)
        Me.GroupBoxOut.Controls.Add(Me.ChkHide)
        Me.GroupBoxOut.Controls.Add(Me.LabelCheckHzk)
        Me.GroupBoxOut.Controls.Add(Me.LabelClearTireFace)
        Me.GroupBoxOut.Controls.Add(Me.ChkJoin)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart5)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart4)
        Me.GroupBoxOut.Controls.Add(Me.TextBox_CenExten)
        Me.GroupBoxOut.Controls.Add(Me.Label30)
        Me.GroupBoxOut.Controls.Add(Me.Label41)
        Me.GroupBoxOut.Controls.Add(Me.Chk_HZK)
        Me.GroupBoxOut.Controls.Add(Me.ChBokFontBound)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart3)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart2)
        Me.GroupBoxOut.Controls.Add(Me.ChkPart1)
        Me.GroupBoxOut.Controls.Add(Me.ChkPartOneBoundary)
        Me.GroupBoxOut.Controls.Add(Me.BtnNX)
        Me.GroupBoxOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBoxOut.Location = New System.Drawing.Point(2, 2)
        Me.GroupBoxOut.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxOut.Name = "GroupBoxOut"
        Me.GroupBoxOut.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxOut.Size = New System.Drawing.Size(186, 230)
        Me.GroupBoxOut.TabIndex = 0
        Me.GroupBoxOut.TabStop = False
        Me.GroupBoxOut.Text = "输出选项"
        Me.LabelHilightTireFace.AutoSize = True
        Me.LabelHilightTireFace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelHilightTireFace.ForeColor = System.Drawing.Color.Maroon
        Me.LabelHilightTireFace.Location = New System.Drawing.Point(4, 114)
        Me.LabelHilightTireFace.Name = "LabelHilightTireFace"
        Me.LabelHilightTireFace.Size = New System.Drawing.Size(101, 12)
        Me.LabelHilightTireFace.TabIndex = 128
        Me.LabelHilightTireFace.Text = "高亮显示胎侧曲面"
        Me.LabelHilightTireFace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelHilightTireFace, "高亮显示三种曲面(延时结束后，自动消除高亮显示状态)")
        Me.LabelTextPart.AutoSize = True
        Me.LabelTextPart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelTextPart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTextPart.Location = New System.Drawing.Point(4, 48)
        Me.LabelTextPart.Name = "LabelTextPart"
        Me.LabelTextPart.Size = New System.Drawing.Size(65, 12)
        Me.LabelTextPart.TabIndex = 127
        Me.LabelTextPart.Text = "文字输入区"
        Me.LabelTextPart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPickupBottomFace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPickupBottomFace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickupBottomFace.ImageIndex = 11
        Me.LabelPickupBottomFace.ImageList = Me.ImageList1
        Me.LabelPickupBottomFace.Location = New System.Drawing.Point(158, 16)
        Me.LabelPickupBottomFace.Name = "LabelPickupBottomFace"
        Me.LabelPickupBottomFace.Size = New System.Drawing.Size(24, 24)
        Me.LabelPickupBottomFace.TabIndex = 126
        Me.LabelPickupBottomFace.Text = "  "
        Me.LabelPickupBottomFace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelPickupBottomFace, "选择侧模底面 - 轮胎设计时不必选择")
        Me.LabelPickupTopFace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelPickupTopFace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelPickupTopFace.ImageIndex = 9
        Me.LabelPickupTopFace.ImageList = Me.ImageList1
        Me.LabelPickupTopFace.Location = New System.Drawing.Point(130, 16)
        Me.LabelPickupTopFace.Name = "LabelPickupTopFace"
        Me.LabelPickupTopFace.Size = New System.Drawing.Size(24, 24)
        Me.LabelPickupTopFace.TabIndex = 125
        Me.LabelPickupTopFace.Text = "  "
        Me.LabelPickupTopFace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelPickupTopFace, "选择轮胎侧曲面-或者侧模曲面 （用于模具排字时，建议仅仅选正常刻字的胎侧面，不要选其他部分，否则将影响实体文字创建）")
        Me.LabelCopyText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCopyText.ImageIndex = 8
        Me.LabelCopyText.ImageList = Me.ImageListBtn
        Me.LabelCopyText.Location = New System.Drawing.Point(74, 16)
        Me.LabelCopyText.Name = "LabelCopyText"
        Me.LabelCopyText.Size = New System.Drawing.Size(24, 24)
        Me.LabelCopyText.TabIndex = 124
        Me.LabelCopyText.Text = "  "
        Me.LabelCopyText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelCopyText, "复制当前文字块")
        Me.ImageListBtn.ImageStream = CType(resources.GetObject("ImageListBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBtn.TransparentColor = System.Drawing.Color.White
        Me.ImageListBtn.Images.SetKeyName(0, "选择曲面_灰.PNG")
        Me.ImageListBtn.Images.SetKeyName(1, "选择曲面.PNG")
        Me.ImageListBtn.Images.SetKeyName(2, "PickUp2.png")
        Me.ImageListBtn.Images.SetKeyName(3, "dwg.png")
        Me.ImageListBtn.Images.SetKeyName(4, "复制.PNG")
        Me.ImageListBtn.Images.SetKeyName(5, "新建空白.PNG")
        Me.ImageListBtn.Images.SetKeyName(6, "刷新4.png")
        Me.ImageListBtn.Images.SetKeyName(7, "刷新3.png")
        Me.ImageListBtn.Images.SetKeyName(8, "复制1.PNG")
        Me.ImageListBtn.Images.SetKeyName(9, "复制2.png")
        Me.ImageListBtn.Images.SetKeyName(10, "PickGreenBig.png")
        Me.LabelSelectNowFace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSelectNowFace.ImageIndex = 0
        Me.LabelSelectNowFace.ImageList = Me.ImageListBtn
        Me.LabelSelectNowFace.Location = New System.Drawing.Point(102, 16)
        Me.LabelSelectNowFace.Name = "LabelSelectNowFace"
        Me.LabelSelectNowFace.Size = New System.Drawing.Size(24, 24)
        Me.LabelSelectNowFace.TabIndex = 123
        Me.LabelSelectNowFace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelSelectNowFace, "选择当前文字对应的曲面(优先于胎侧公共曲面)")
        Me.BtnPickUpCurveText.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPickUpCurveText.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnPickUpCurveText.ForeColor = System.Drawing.Color.Maroon
        Me.BtnPickUpCurveText.ImageIndex = 10
        Me.BtnPickUpCurveText.ImageList = Me.ImageListBtn
        Me.BtnPickUpCurveText.Location = New System.Drawing.Point(2, 16)
        Me.BtnPickUpCurveText.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnPickUpCurveText.Name = "BtnPickUpCurveText"
        Me.BtnPickUpCurveText.Size = New System.Drawing.Size(26, 24)
        Me.BtnPickUpCurveText.TabIndex = 120
        Me.ToolTip1.SetToolTip(Me.BtnPickUpCurveText, "选择曲线文字")
        Me.BtnPickUpCurveText.UseVisualStyleBackColor = False
        Me.ChkPart10.AutoSize = True
        Me.ChkPart10.Checked = True
        Me.ChkPart10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart10.Location = New System.Drawing.Point(112, 90)
        Me.ChkPart10.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart10.Name = "ChkPart10"
        Me.ChkPart10.Size = New System.Drawing.Size(57, 16)
        Me.ChkPart10.TabIndex = 117
        Me.ChkPart10.Text = "第十区"
        Me.ChkPart10.UseVisualStyleBackColor = True
        Me.ChkPart9.AutoSize = True
        Me.ChkPart9.Checked = True
        Me.ChkPart9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart9.Location = New System.Drawing.Point(76, 90)
        Me.ChkPart9.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart9.Name = "ChkPart9"
        Me.ChkPart9.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart9.TabIndex = 116
        Me.ChkPart9.Text = "九"
        Me.ChkPart9.UseVisualStyleBackColor = True
        Me.ChkPart8.AutoSize = True
        Me.ChkPart8.Checked = True
        Me.ChkPart8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart8.Location = New System.Drawing.Point(40, 90)
        Me.ChkPart8.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart8.Name = "ChkPart8"
        Me.ChkPart8.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart8.TabIndex = 115
        Me.ChkPart8.Text = "八"
        Me.ChkPart8.UseVisualStyleBackColor = True
        Me.ChkPart7.AutoSize = True
        Me.ChkPart7.Checked = True
        Me.ChkPart7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart7.Location = New System.Drawing.Point(4, 90)
        Me.ChkPart7.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart7.Name = "ChkPart7"
        Me.ChkPart7.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart7.TabIndex = 114
        Me.ChkPart7.Text = "七"
        Me.ChkPart7.UseVisualStyleBackColor = True
        Me.ChkPart6.AutoSize = True
        Me.ChkPart6.Checked = True
        Me.ChkPart6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart6.Location = New System.Drawing.Point(148, 68)
        Me.ChkPart6.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart6.Name = "ChkPart6"
        Me.ChkPart6.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart6.TabIndex = 113
        Me.ChkPart6.Text = "六"
        Me.ChkPart6.UseVisualStyleBackColor = True
        Me.LabelSetupPreview.AutoSize = True
        Me.LabelSetupPreview.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelSetupPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelSetupPreview.Location = New System.Drawing.Point(150, 208)
        Me.LabelSetupPreview.Name = "LabelSetupPreview"
        Me.LabelSetupPreview.Size = New System.Drawing.Size(29, 12)
        Me.LabelSetupPreview.TabIndex = 112
        Me.LabelSetupPreview.Text = "设置"
        Me.LabelSetupPreview.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBoxPreview.AutoSize = True
        Me.CheckBoxPreview.Checked = True
        Me.CheckBoxPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxPreview.Location = New System.Drawing.Point(4, 206)
        Me.CheckBoxPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxPreview.Name = "CheckBoxPreview"
        Me.CheckBoxPreview.Size = New System.Drawing.Size(123, 16)
        Me.CheckBoxPreview.TabIndex = 111
        Me.CheckBoxPreview.Text = "预览字体实际形状1"
        Me.CheckBoxPreview.UseVisualStyleBackColor = True
        Me.ChkHide.AutoSize = True
        Me.ChkHide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkHide.ForeColor = System.Drawing.Color.Maroon
        Me.ChkHide.Location = New System.Drawing.Point(120, 131)
        Me.ChkHide.Name = "ChkHide"
        Me.ChkHide.Size = New System.Drawing.Size(69, 16)
        Me.ChkHide.TabIndex = 110
        Me.ChkHide.Text = "隐藏文字"
        Me.ChkHide.UseVisualStyleBackColor = True
        Me.LabelCheckHzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelCheckHzk.ForeColor = System.Drawing.Color.Maroon
        Me.LabelCheckHzk.ImageIndex = 7
        Me.LabelCheckHzk.ImageList = Me.ImageListToolBar
        Me.LabelCheckHzk.Location = New System.Drawing.Point(89, 181)
        Me.LabelCheckHzk.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelCheckHzk.Name = "LabelCheckHzk"
        Me.LabelCheckHzk.Size = New System.Drawing.Size(18, 18)
        Me.LabelCheckHzk.TabIndex = 109
        Me.LabelCheckHzk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelCheckHzk, "选中活字块剖面关键曲线，显示剖面数据")
        Me.LabelClearTireFace.AutoSize = True
        Me.LabelClearTireFace.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelClearTireFace.ForeColor = System.Drawing.Color.Maroon
        Me.LabelClearTireFace.Location = New System.Drawing.Point(112, 114)
        Me.LabelClearTireFace.Name = "LabelClearTireFace"
        Me.LabelClearTireFace.Size = New System.Drawing.Size(53, 12)
        Me.LabelClearTireFace.TabIndex = 106
        Me.LabelClearTireFace.Text = "清空曲面"
        Me.LabelClearTireFace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelClearTireFace, "分别清空各种曲面")
        Me.ChkJoin.AutoSize = True
        Me.ChkJoin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkJoin.ForeColor = System.Drawing.Color.Maroon
        Me.ChkJoin.Location = New System.Drawing.Point(96, 136)
        Me.ChkJoin.Name = "ChkJoin"
        Me.ChkJoin.Size = New System.Drawing.Size(69, 16)
        Me.ChkJoin.TabIndex = 96
        Me.ChkJoin.Text = "合并曲线"
        Me.ChkJoin.UseVisualStyleBackColor = True
        Me.ChkPart5.AutoSize = True
        Me.ChkPart5.Checked = True
        Me.ChkPart5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart5.Location = New System.Drawing.Point(112, 68)
        Me.ChkPart5.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart5.Name = "ChkPart5"
        Me.ChkPart5.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart5.TabIndex = 95
        Me.ChkPart5.Text = "五"
        Me.ChkPart5.UseVisualStyleBackColor = True
        Me.ChkPart4.AutoSize = True
        Me.ChkPart4.Checked = True
        Me.ChkPart4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart4.Location = New System.Drawing.Point(76, 68)
        Me.ChkPart4.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart4.Name = "ChkPart4"
        Me.ChkPart4.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart4.TabIndex = 94
        Me.ChkPart4.Text = "四"
        Me.ChkPart4.UseVisualStyleBackColor = True
        Me.TextBox_CenExten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CenExten.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox_CenExten.Location = New System.Drawing.Point(132, 158)
        Me.TextBox_CenExten.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_CenExten.Name = "TextBox_CenExten"
        Me.TextBox_CenExten.Size = New System.Drawing.Size(50, 21)
        Me.TextBox_CenExten.TabIndex = 93
        Me.TextBox_CenExten.Text = "5"
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Maroon
        Me.Label30.Location = New System.Drawing.Point(150, 184)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 92
        Me.Label30.Text = "更多"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.AutoSize = True
        Me.Label41.Enabled = False
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Maroon
        Me.Label41.Location = New System.Drawing.Point(114, 184)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 90
        Me.Label41.Text = "设置"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chk_HZK.AutoSize = True
        Me.Chk_HZK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_HZK.ForeColor = System.Drawing.Color.Maroon
        Me.Chk_HZK.Location = New System.Drawing.Point(4, 182)
        Me.Chk_HZK.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_HZK.Name = "Chk_HZK"
        Me.Chk_HZK.Size = New System.Drawing.Size(81, 16)
        Me.Chk_HZK.TabIndex = 25
        Me.Chk_HZK.Text = "绘制活字块"
        Me.Chk_HZK.UseVisualStyleBackColor = True
        Me.ChBokFontBound.AutoSize = True
        Me.ChBokFontBound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChBokFontBound.ForeColor = System.Drawing.Color.Maroon
        Me.ChBokFontBound.Location = New System.Drawing.Point(4, 136)
        Me.ChBokFontBound.Margin = New System.Windows.Forms.Padding(2)
        Me.ChBokFontBound.Name = "ChBokFontBound"
        Me.ChBokFontBound.Size = New System.Drawing.Size(81, 16)
        Me.ChBokFontBound.TabIndex = 23
        Me.ChBokFontBound.Text = "字体加边框"
        Me.ChBokFontBound.UseVisualStyleBackColor = True
        Me.ChkPart3.AutoSize = True
        Me.ChkPart3.Checked = True
        Me.ChkPart3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart3.Location = New System.Drawing.Point(40, 68)
        Me.ChkPart3.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart3.Name = "ChkPart3"
        Me.ChkPart3.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart3.TabIndex = 19
        Me.ChkPart3.Text = "三"
        Me.ChkPart3.UseVisualStyleBackColor = True
        Me.ChkPart2.AutoSize = True
        Me.ChkPart2.Checked = True
        Me.ChkPart2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart2.Location = New System.Drawing.Point(4, 68)
        Me.ChkPart2.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart2.Name = "ChkPart2"
        Me.ChkPart2.Size = New System.Drawing.Size(33, 16)
        Me.ChkPart2.TabIndex = 18
        Me.ChkPart2.Text = "二"
        Me.ChkPart2.UseVisualStyleBackColor = True
        Me.ChkPart1.AutoSize = True
        Me.ChkPart1.Checked = True
        Me.ChkPart1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPart1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPart1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkPart1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPart1.Location = New System.Drawing.Point(76, 46)
        Me.ChkPart1.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPart1.Name = "ChkPart1"
        Me.ChkPart1.Size = New System.Drawing.Size(93, 16)
        Me.ChkPart1.TabIndex = 17
        Me.ChkPart1.Text = "第一区(主区)"
        Me.ChkPart1.UseVisualStyleBackColor = True
        Me.ChkPartOneBoundary.AutoSize = True
        Me.ChkPartOneBoundary.Checked = True
        Me.ChkPartOneBoundary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPartOneBoundary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkPartOneBoundary.ForeColor = System.Drawing.Color.Maroon
        Me.ChkPartOneBoundary.Location = New System.Drawing.Point(4, 158)
        Me.ChkPartOneBoundary.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkPartOneBoundary.Name = "ChkPartOneBoundary"
        Me.ChkPartOneBoundary.Size = New System.Drawing.Size(123, 16)
        Me.ChkPartOneBoundary.TabIndex = 16
        Me.ChkPartOneBoundary.Text = "绘制定位线 延伸量"
        Me.ToolTip1.SetToolTip(Me.ChkPartOneBoundary, "如果要使用NX的变换功能，对文字块进行位置变换，则需要绘制定位线，否则，更新后，文字会回到其原始位置。")
        Me.ChkPartOneBoundary.UseVisualStyleBackColor = True
        Me.BtnNX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnNX.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnNX.ForeColor = System.Drawing.Color.Maroon
        Me.BtnNX.Location = New System.Drawing.Point(30, 16)
        Me.BtnNX.Name = "BtnNX"
        Me.BtnNX.Size = New System.Drawing.Size(40, 24)
        Me.BtnNX.TabIndex = 15
        Me.BtnNX.Text = "绘制"
        Me.BtnNX.UseVisualStyleBackColor = True
        Me.GroupBoxArc.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxArc.Controls.Add(Me.Label3)
        Me.GroupBoxArc.Controls.Add(Me.Chk_HorLine)
        Me.GroupBoxArc.Controls.Add(Me.Chk_SlantLine)
        Me.GroupBoxArc.Controls.Add(Me.RdB_ARC_HOR)
        Me.GroupBoxArc.Controls.Add(Me.RdBAllARC)
        Me.GroupBoxArc.Controls.Add(Me.RdB_ARC_VER)
        Me.GroupBoxArc.Controls.Add(Me.RdBNoARC)
        Me.GroupBoxArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxArc.Location = New System.Drawing.Point(2, 564)
        Me.GroupBoxArc.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxArc.Name = "GroupBoxArc"
        Me.GroupBoxArc.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxArc.Size = New System.Drawing.Size(186, 120)
        Me.GroupBoxArc.TabIndex = 20
        Me.GroupBoxArc.TabStop = False
        Me.GroupBoxArc.Text = "字体是否圆弧化"
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(144, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "说明"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Chk_HorLine.AutoSize = True
        Me.Chk_HorLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_HorLine.Location = New System.Drawing.Point(4, 96)
        Me.Chk_HorLine.Name = "Chk_HorLine"
        Me.Chk_HorLine.Size = New System.Drawing.Size(81, 16)
        Me.Chk_HorLine.TabIndex = 17
        Me.Chk_HorLine.Text = "水平线不变"
        Me.Chk_HorLine.UseVisualStyleBackColor = True
        Me.Chk_SlantLine.AutoSize = True
        Me.Chk_SlantLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_SlantLine.Location = New System.Drawing.Point(96, 96)
        Me.Chk_SlantLine.Name = "Chk_SlantLine"
        Me.Chk_SlantLine.Size = New System.Drawing.Size(81, 16)
        Me.Chk_SlantLine.TabIndex = 16
        Me.Chk_SlantLine.Text = "斜直线不变"
        Me.Chk_SlantLine.UseVisualStyleBackColor = True
        Me.RdB_ARC_HOR.AutoSize = True
        Me.RdB_ARC_HOR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdB_ARC_HOR.Location = New System.Drawing.Point(4, 56)
        Me.RdB_ARC_HOR.Name = "RdB_ARC_HOR"
        Me.RdB_ARC_HOR.Size = New System.Drawing.Size(118, 16)
        Me.RdB_ARC_HOR.TabIndex = 14
        Me.RdB_ARC_HOR.TabStop = True
        Me.RdB_ARC_HOR.Text = "沿水平方向圆弧化"
        Me.RdB_ARC_HOR.UseVisualStyleBackColor = True
        Me.RdBAllARC.AutoSize = True
        Me.RdBAllARC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBAllARC.Location = New System.Drawing.Point(4, 76)
        Me.RdBAllARC.Name = "RdBAllARC"
        Me.RdBAllARC.Size = New System.Drawing.Size(130, 16)
        Me.RdBAllARC.TabIndex = 13
        Me.RdBAllARC.TabStop = True
        Me.RdBAllARC.Text = "完全圆弧化，另外："
        Me.RdBAllARC.UseVisualStyleBackColor = True
        Me.RdB_ARC_VER.AutoSize = True
        Me.RdB_ARC_VER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdB_ARC_VER.Location = New System.Drawing.Point(4, 36)
        Me.RdB_ARC_VER.Name = "RdB_ARC_VER"
        Me.RdB_ARC_VER.Size = New System.Drawing.Size(118, 16)
        Me.RdB_ARC_VER.TabIndex = 12
        Me.RdB_ARC_VER.TabStop = True
        Me.RdB_ARC_VER.Text = "沿垂直方向圆弧化"
        Me.RdB_ARC_VER.UseVisualStyleBackColor = True
        Me.RdBNoARC.AutoSize = True
        Me.RdBNoARC.Checked = True
        Me.RdBNoARC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdBNoARC.Location = New System.Drawing.Point(4, 16)
        Me.RdBNoARC.Name = "RdBNoARC"
        Me.RdBNoARC.Size = New System.Drawing.Size(118, 16)
        Me.RdBNoARC.TabIndex = 11
        Me.RdBNoARC.TabStop = True
        Me.RdBNoARC.Text = "字体形状保持不变"
        Me.RdBNoARC.UseVisualStyleBackColor = True
        Me.SplitBottom.IsSplitterFixed = True
        Me.SplitBottom.Location = New System.Drawing.Point(0, 0)
        Me.SplitBottom.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitBottom.Name = "SplitBottom"
        Me.SplitBottom.Panel1.Controls.Add(Me.Panel2)
        Me.SplitBottom.Panel1MinSize = 26
        Me.SplitBottom.Panel2.Controls.Add(Me.TextBoxDetail)
        Me.SplitBottom.Panel2MinSize = 2
        Me.SplitBottom.Size = New System.Drawing.Size(919, 260)
        Me.SplitBottom.SplitterDistance = 831
        Me.SplitBottom.SplitterWidth = 2
        Me.SplitBottom.TabIndex = 10
        Me.Panel2.AutoScroll = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel3)
        Me.Panel2.Controls.Add(Me.TextBoxSpaceCharWidthBy)
        Me.Panel2.Controls.Add(Me.LabelSpecifyView)
        Me.Panel2.Controls.Add(Me.LabelSetupHideChar)
        Me.Panel2.Controls.Add(Me.LabelAdvancedCharDistSetup)
        Me.Panel2.Controls.Add(Me.TextBoxTitleAngle2)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.Label59)
    End Sub

End Class
