Partial Class FormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ToolStripButtonFillCurve.Size = New System.Drawing.Size(23, 21)
        Me.ToolStripButtonFillCurve.ToolTipText = "图案填充"
        Me.VentHoleToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.VentHoleToolStripButton.Image = CType(resources.GetObject("VentHoleToolStripButton.Image"), System.Drawing.Image)
        Me.VentHoleToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.VentHoleToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.VentHoleToolStripButton.Name = "VentHoleToolStripButton"
        Me.VentHoleToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.VentHoleToolStripButton.ToolTipText = "创建排气孔"
        '
        'VentLineToolStripButton
        '
        Me.VentLineToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.VentLineToolStripButton.Image = CType(resources.GetObject("VentLineToolStripButton.Image"), System.Drawing.Image)
        Me.VentLineToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.VentLineToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.VentLineToolStripButton.Name = "VentLineToolStripButton"
        Me.VentLineToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.VentLineToolStripButton.ToolTipText = "创建排气线"
        '
        'ScalecCharToolStripButton
        '
        Me.ScalecCharToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ScalecCharToolStripButton.Image = My.Resources.Resources.字体压缩
        Me.ScalecCharToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.ScalecCharToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ScalecCharToolStripButton.Name = "ScalecCharToolStripButton"
        Me.ScalecCharToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.ScalecCharToolStripButton.Text = "贴合曲线-不完全参数 - 支持参数化编程"
        '
        'SeparateArcTextToolStripButton
        '
        Me.SeparateArcTextToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SeparateArcTextToolStripButton.Image = CType(resources.GetObject("SeparateArcTextToolStripButton.Image"), System.Drawing.Image)
        Me.SeparateArcTextToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SeparateArcTextToolStripButton.Name = "SeparateArcTextToolStripButton"
        Me.SeparateArcTextToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SeparateArcTextToolStripButton.Text = "ToolStripButton1"
        Me.SeparateArcTextToolStripButton.ToolTipText = "重新排布圆弧排列的非参数文字 - 支持参数化编程"
        '
        'SeparateLineCharToolStripButton
        '
        Me.SeparateLineCharToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SeparateLineCharToolStripButton.Image = CType(resources.GetObject("SeparateLineCharToolStripButton.Image"), System.Drawing.Image)
        Me.SeparateLineCharToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SeparateLineCharToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SeparateLineCharToolStripButton.Name = "SeparateLineCharToolStripButton"
        Me.SeparateLineCharToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.SeparateLineCharToolStripButton.ToolTipText = "重新排布直线排列的非参数文字 - 支持参数化编程"
        '
        'CreateSolidTextToolStripButton
        '
        Me.CreateSolidTextToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CreateSolidTextToolStripButton.Image = CType(resources.GetObject("CreateSolidTextToolStripButton.Image"), System.Drawing.Image)
        Me.CreateSolidTextToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.CreateSolidTextToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.CreateSolidTextToolStripButton.Name = "CreateSolidTextToolStripButton"
        Me.CreateSolidTextToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.CreateSolidTextToolStripButton.ToolTipText = "创建法向实体文字"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(6, 25)
        '
        'InsideParamTextToolStripButton
        '
        Me.InsideParamTextToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.InsideParamTextToolStripButton.Image = CType(resources.GetObject("InsideParamTextToolStripButton.Image"), System.Drawing.Image)
        Me.InsideParamTextToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.InsideParamTextToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.InsideParamTextToolStripButton.Name = "InsideParamTextToolStripButton"
        Me.InsideParamTextToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.InsideParamTextToolStripButton.Text = "选择曲线文字"
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        Me.ToolStripSeparator58.Size = New System.Drawing.Size(6, 25)
        '
        'CreateNXOperToolStripButton
        '
        Me.CreateNXOperToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CreateNXOperToolStripButton.Image = My.Resources.Resources.CreatNXOperation1
        Me.CreateNXOperToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.CreateNXOperToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.CreateNXOperToolStripButton.Name = "CreateNXOperToolStripButton"
        Me.CreateNXOperToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.CreateNXOperToolStripButton.Text = "创建NX刻字操作"
        '
        'MillDalbezoToolStripButton
        '
        Me.MillDalbezoToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MillDalbezoToolStripButton.Image = CType(resources.GetObject("MillDalbezoToolStripButton.Image"), System.Drawing.Image)
        Me.MillDalbezoToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.MillDalbezoToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.MillDalbezoToolStripButton.Name = "MillDalbezoToolStripButton"
        Me.MillDalbezoToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.MillDalbezoToolStripButton.Text = "创建活字槽铣操作"
        Me.MillDalbezoToolStripButton.ToolTipText = "创建活字槽铣操作"
        '
        'MillHzkToolStripButton
        '
        Me.MillHzkToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MillHzkToolStripButton.Image = CType(resources.GetObject("MillHzkToolStripButton.Image"), System.Drawing.Image)
        Me.MillHzkToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.MillHzkToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.MillHzkToolStripButton.Name = "MillHzkToolStripButton"
        Me.MillHzkToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.MillHzkToolStripButton.Text = "创建活字块铣操作"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 25)
        '
        'DeleteShortCurveToolStripButton
        '
        Me.DeleteShortCurveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteShortCurveToolStripButton.Image = My.Resources.Resources.删除小线段
        Me.DeleteShortCurveToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteShortCurveToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.DeleteShortCurveToolStripButton.Name = "DeleteShortCurveToolStripButton"
        Me.DeleteShortCurveToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.DeleteShortCurveToolStripButton.Text = "删除碎曲线"
        '
        'DeleteOverlapCurveToolStripButton
        '
        Me.DeleteOverlapCurveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteOverlapCurveToolStripButton.Image = My.Resources.Resources.删除重合曲线
        Me.DeleteOverlapCurveToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteOverlapCurveToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.DeleteOverlapCurveToolStripButton.Name = "DeleteOverlapCurveToolStripButton"
        Me.DeleteOverlapCurveToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.DeleteOverlapCurveToolStripButton.Text = "删除重合曲线"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 21)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        Me.ToolStripButton2.ToolTipText = "检查曲线断点"
        '
        'DeleteToolStripButton
        '
        Me.DeleteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteToolStripButton.Image = CType(resources.GetObject("DeleteToolStripButton.Image"), System.Drawing.Image)
        Me.DeleteToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.DeleteToolStripButton.Name = "DeleteToolStripButton"
        Me.DeleteToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.DeleteToolStripButton.Text = "删除文字"
        '
        'CloseToolStripButton
        '
        Me.CloseToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CloseToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CloseToolStripButton.Image = My.Resources.Resources.ARW10NW
        Me.CloseToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CloseToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.CloseToolStripButton.Name = "CloseToolStripButton"
        Me.CloseToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.CloseToolStripButton.Text = "折叠主窗口-手动"
        '
        'ExpandToolStripButton
        '
        Me.ExpandToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ExpandToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExpandToolStripButton.Image = My.Resources.Resources.ARW10SE
        Me.ExpandToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExpandToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ExpandToolStripButton.Name = "ExpandToolStripButton"
        Me.ExpandToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.ExpandToolStripButton.Text = "展开主窗口-手动"
        '
        'RotateViewToolStripButton
        '
        Me.RotateViewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RotateViewToolStripButton.Image = CType(resources.GetObject("RotateViewToolStripButton.Image"), System.Drawing.Image)
        Me.RotateViewToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.RotateViewToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RotateViewToolStripButton.Name = "RotateViewToolStripButton"
        Me.RotateViewToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.RotateViewToolStripButton.ToolTipText = "当前位置视图"
        '
        'RestoreViewToolStripButton
        '
        Me.RestoreViewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RestoreViewToolStripButton.Image = CType(resources.GetObject("RestoreViewToolStripButton.Image"), System.Drawing.Image)
        Me.RestoreViewToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.RestoreViewToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RestoreViewToolStripButton.Name = "RestoreViewToolStripButton"
        Me.RestoreViewToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.RestoreViewToolStripButton.ToolTipText = "零点位置视图"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(6, 25)
        '
        'GroupCurveToAcadToolStripButton
        '
        Me.GroupCurveToAcadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GroupCurveToAcadToolStripButton.Image = CType(resources.GetObject("GroupCurveToAcadToolStripButton.Image"), System.Drawing.Image)
        Me.GroupCurveToAcadToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.GroupCurveToAcadToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.GroupCurveToAcadToolStripButton.Name = "GroupCurveToAcadToolStripButton"
        Me.GroupCurveToAcadToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.GroupCurveToAcadToolStripButton.Text = "将所选的成组曲线输出到中望CAD或者AutoCAD"
        '
        'PinDownToolStripButton
        '
        Me.PinDownToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PinDownToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PinDownToolStripButton.Image = CType(resources.GetObject("PinDownToolStripButton.Image"), System.Drawing.Image)
        Me.PinDownToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.PinDownToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.PinDownToolStripButton.Name = "PinDownToolStripButton"
        Me.PinDownToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.PinDownToolStripButton.Text = "主窗口手动折叠(销钉拴紧)"
        '
        'PinUpToolStripButton
        '
        Me.PinUpToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PinUpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PinUpToolStripButton.Image = CType(resources.GetObject("PinUpToolStripButton.Image"), System.Drawing.Image)
        Me.PinUpToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.PinUpToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.PinUpToolStripButton.Name = "PinUpToolStripButton"
        Me.PinUpToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.PinUpToolStripButton.Text = "主窗口自动折叠(销钉拔出)"
        '
        'ResizeWindowToolStripButton
        '
        Me.ResizeWindowToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ResizeWindowToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ResizeWindowToolStripButton.Image = CType(resources.GetObject("ResizeWindowToolStripButton.Image"), System.Drawing.Image)
        Me.ResizeWindowToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.ResizeWindowToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 4, 2)
        Me.ResizeWindowToolStripButton.Name = "ResizeWindowToolStripButton"
        Me.ResizeWindowToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.ResizeWindowToolStripButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResizeWindowToolStripButton.ToolTipText = "恢复最佳窗口"
        '
        'DrawToAcadToolStripButton
        '
        Me.DrawToAcadToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DrawToAcadToolStripButton.Image = CType(resources.GetObject("DrawToAcadToolStripButton.Image"), System.Drawing.Image)
        Me.DrawToAcadToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.DrawToAcadToolStripButton.Name = "DrawToAcadToolStripButton"
        Me.DrawToAcadToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.DrawToAcadToolStripButton.Text = "输出当前文字到中望CAD或者AutoCAD"
        '
        'SplitTotal
        '
        Me.SplitTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitTotal.IsSplitterFixed = True
        Me.SplitTotal.Location = New System.Drawing.Point(2, 49)
        Me.SplitTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitTotal.Name = "SplitTotal"
        Me.SplitTotal.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitTotal.Panel1.Controls.Add(Me.Split_UP)
        Me.SplitTotal.Panel1MinSize = 50
        Me.SplitTotal.Panel2.Controls.Add(Me.SplitBottom)
        Me.SplitTotal.Panel2MinSize = 2
        Me.SplitTotal.Size = New System.Drawing.Size(942, 625)
        Me.SplitTotal.SplitterDistance = 359
        Me.SplitTotal.TabIndex = 3
        '
        'Split_UP
        '
        Me.Split_UP.IsSplitterFixed = True
        Me.Split_UP.Location = New System.Drawing.Point(0, 0)
        Me.Split_UP.Margin = New System.Windows.Forms.Padding(0)
        Me.Split_UP.Name = "Split_UP"
        '
        'Split_UP.Panel1
        '
        Me.Split_UP.Panel1.Controls.Add(Me.SplitRT1234567890)
        Me.Split_UP.Panel1MinSize = 26
        '
        'Split_UP.Panel2
        '
        Me.Split_UP.Panel2.Controls.Add(Me.Panel1)
        Me.Split_UP.Panel2MinSize = 2
        Me.Split_UP.Size = New System.Drawing.Size(893, 362)
        Me.Split_UP.SplitterDistance = 563
        Me.Split_UP.TabIndex = 10
        '
        'SplitRT1234567890
        '
        Me.SplitRT1234567890.Location = New System.Drawing.Point(0, 0)
        Me.SplitRT1234567890.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT1234567890.Name = "SplitRT1234567890"
        Me.SplitRT1234567890.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT1234567890.Panel1
        '
        Me.SplitRT1234567890.Panel1.Controls.Add(Me.SplitRT12)
        Me.SplitRT1234567890.Panel1MinSize = 20
        '
        'SplitRT1234567890.Panel2
        '
        Me.SplitRT1234567890.Panel2.Controls.Add(Me.SplitRT34567890)
        Me.SplitRT1234567890.Panel2MinSize = 20
        Me.SplitRT1234567890.Size = New System.Drawing.Size(548, 353)
        Me.SplitRT1234567890.SplitterDistance = 81
        Me.SplitRT1234567890.TabIndex = 1
        '
        'SplitRT12
        '
        Me.SplitRT12.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT12.Location = New System.Drawing.Point(12, 0)
        Me.SplitRT12.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT12.Name = "SplitRT12"
        Me.SplitRT12.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT12.Panel1
        '
        Me.SplitRT12.Panel1.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT12.Panel1.Controls.Add(Me.RtBox1)
        Me.SplitRT12.Panel1MinSize = 12
        '
        'SplitRT12.Panel2
        '
        Me.SplitRT12.Panel2.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT12.Panel2.Controls.Add(Me.RtBox2)
        Me.SplitRT12.Panel2MinSize = 12
        Me.SplitRT12.Size = New System.Drawing.Size(518, 78)
        Me.SplitRT12.SplitterDistance = 36
        Me.SplitRT12.TabIndex = 7
        '
        'RtBox1
        '
        Me.RtBox1.AutoWordSelection = True
        Me.RtBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox1.HideSelection = False
        Me.RtBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox1.Location = New System.Drawing.Point(23, 3)
        Me.RtBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox1.MaxLength = 0
        Me.RtBox1.Name = "RtBox1"
        Me.RtBox1.Size = New System.Drawing.Size(478, 24)
        Me.RtBox1.TabIndex = 6
        Me.RtBox1.Text = ""
        Me.RtBox1.WordWrap = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CUpdToolStripMenuItem, Me.UpdDebugToolStripMenuItem, Me.CurrentPartToolStripMenuItem, Me.ToolStripSeparator22, Me.UpdateType0ToolStripMenuItem, Me.UpdateType1ToolStripMenuItem, Me.UpdateType2ToolStripMenuItem, Me.UpdateType3ToolStripMenuItem, Me.UpdateType4ToolStripMenuItem, Me.UpdDateIni2ToolStripMenuItem, Me.UpdateWidthNumber2ToolStripMenuItem, Me.ToolStripSeparator55, Me.SpeakerToolStripMenuItem, Me.ToolStripSeparator43, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator11, Me.SetToFont1ToolStripMenuItemA, Me.SetToFont2ToolStripMenuItemA, Me.AFontToolBarStripMenuItem, Me.BFontToolBarStripMenuItem, Me.A_NX_FontToolBarStripMenuItem, Me.B_NX_FontToolBarStripMenuItem, Me.ToolStripSeparator4, Me.FindContextToolStripMenuItem, Me.C_TwoFontSweptToolStripMenuItem, Me.ToolStripSeparator24, Me.CharDistMoreToolStripMenuItem, Me.ToolStripSeparator10, Me.Up_Down_ToolStripMenuItem, Me.Left_Right_ToolStripMenuItem, Me.SetSplitterWidthToolStripMenuItem, Me.CloseCurrentBoxToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(209, 640)
        '
        'CUpdToolStripMenuItem
        '
        Me.CUpdToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CUpdToolStripMenuItem.Image = CType(resources.GetObject("CUpdToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CUpdToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CUpdToolStripMenuItem.Name = "CUpdToolStripMenuItem"
        Me.CUpdToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.CUpdToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CUpdToolStripMenuItem.Text = "绘制"
        '
        'UpdDebugToolStripMenuItem
        '
        Me.UpdDebugToolStripMenuItem.Name = "UpdDebugToolStripMenuItem"
        Me.UpdDebugToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdDebugToolStripMenuItem.Text = "更新-调试"
        '
        'CurrentPartToolStripMenuItem
        '
        Me.CurrentPartToolStripMenuItem.Name = "CurrentPartToolStripMenuItem"
        Me.CurrentPartToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CurrentPartToolStripMenuItem.Text = "更新-仅显示当前输入区"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(205, 6)
        '
        'UpdateType0ToolStripMenuItem
        '
        Me.UpdateType0ToolStripMenuItem.Name = "UpdateType0ToolStripMenuItem"
        Me.UpdateType0ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdateType0ToolStripMenuItem.Text = "更新"
        '
        'UpdateType1ToolStripMenuItem
        '
        Me.UpdateType1ToolStripMenuItem.Name = "UpdateType1ToolStripMenuItem"
        Me.UpdateType1ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdateType1ToolStripMenuItem.Text = "更新-定位于曲面"
        '
        'UpdateType2ToolStripMenuItem
        '
        Me.UpdateType2ToolStripMenuItem.Name = "UpdateType2ToolStripMenuItem"
        Me.UpdateType2ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdateType2ToolStripMenuItem.Text = "更新-带贴合文字"
        '
        'UpdateType3ToolStripMenuItem
        '
        Me.UpdateType3ToolStripMenuItem.Name = "UpdateType3ToolStripMenuItem"
        Me.UpdateType3ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdateType3ToolStripMenuItem.Text = "更新-带实体文字"
        '
        'UpdateType4ToolStripMenuItem
        '
        Me.UpdateType4ToolStripMenuItem.Name = "UpdateType4ToolStripMenuItem"
        Me.UpdateType4ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdateType4ToolStripMenuItem.Text = "更新-带投影文字"
        '
        'UpdDateIni2ToolStripMenuItem
        '
        Me.UpdDateIni2ToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdDateIni2ToolStripMenuItem.Image = CType(resources.GetObject("UpdDateIni2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdDateIni2ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdDateIni2ToolStripMenuItem.Name = "UpdDateIni2ToolStripMenuItem"
        Me.UpdDateIni2ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdDateIni2ToolStripMenuItem.Text = "更新-原始文字"
        '
        'UpdateWidthNumber2ToolStripMenuItem
        '
        Me.UpdateWidthNumber2ToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdateWidthNumber2ToolStripMenuItem.Image = CType(resources.GetObject("UpdateWidthNumber2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdateWidthNumber2ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdateWidthNumber2ToolStripMenuItem.Name = "UpdateWidthNumber2ToolStripMenuItem"
        Me.UpdateWidthNumber2ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.UpdateWidthNumber2ToolStripMenuItem.Text = "更新-根据编号"
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        Me.ToolStripSeparator55.Size = New System.Drawing.Size(205, 6)
        Me.ToolStripSeparator55.Visible = False
        '
        'SpeakerToolStripMenuItem
        '
        Me.SpeakerToolStripMenuItem.Image = CType(resources.GetObject("SpeakerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpeakerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SpeakerToolStripMenuItem.Name = "SpeakerToolStripMenuItem"
        Me.SpeakerToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.SpeakerToolStripMenuItem.Text = "语音播报当前输入区"
        Me.SpeakerToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(205, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = My.Resources.Resources.CutHS
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CutToolStripMenuItem.Text = "剪切"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.CopyHS
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CopyToolStripMenuItem.Text = "复制"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = My.Resources.Resources.PasteHS
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.PasteToolStripMenuItem.Text = "粘贴"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(205, 6)
        '
        'SetToFont1ToolStripMenuItemA
        '
        Me.SetToFont1ToolStripMenuItemA.Name = "SetToFont1ToolStripMenuItemA"
        Me.SetToFont1ToolStripMenuItemA.Size = New System.Drawing.Size(208, 22)
        Me.SetToFont1ToolStripMenuItemA.Text = "将当前字符设为一类字"
        '
        'SetToFont2ToolStripMenuItemA
        '
        Me.SetToFont2ToolStripMenuItemA.Name = "SetToFont2ToolStripMenuItemA"
        Me.SetToFont2ToolStripMenuItemA.Size = New System.Drawing.Size(208, 22)
        Me.SetToFont2ToolStripMenuItemA.Text = "将当前字符设为二类字"
        '
        'AFontToolBarStripMenuItem
        '
        Me.AFontToolBarStripMenuItem.Image = My.Resources.Resources.First_font
        Me.AFontToolBarStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AFontToolBarStripMenuItem.Name = "AFontToolBarStripMenuItem"
        Me.AFontToolBarStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.AFontToolBarStripMenuItem.Text = "设置一类字体1"
        '
        'BFontToolBarStripMenuItem
        '
        Me.BFontToolBarStripMenuItem.Image = My.Resources.Resources.Color_font
        Me.BFontToolBarStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BFontToolBarStripMenuItem.Name = "BFontToolBarStripMenuItem"
        Me.BFontToolBarStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.BFontToolBarStripMenuItem.Text = "设置二类字体1"
        '
        'A_NX_FontToolBarStripMenuItem
        '
        Me.A_NX_FontToolBarStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.A_NX_FontToolBarStripMenuItem.Image = My.Resources.Resources.First_font
        Me.A_NX_FontToolBarStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.A_NX_FontToolBarStripMenuItem.Name = "A_NX_FontToolBarStripMenuItem"
        Me.A_NX_FontToolBarStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.A_NX_FontToolBarStripMenuItem.Text = "设置一类字体1 (NX)"
        '
        'B_NX_FontToolBarStripMenuItem
        '
        Me.B_NX_FontToolBarStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.B_NX_FontToolBarStripMenuItem.Image = My.Resources.Resources.Color_font
        Me.B_NX_FontToolBarStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.B_NX_FontToolBarStripMenuItem.Name = "B_NX_FontToolBarStripMenuItem"
        Me.B_NX_FontToolBarStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.B_NX_FontToolBarStripMenuItem.Text = "设置二类字体1 (NX)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(205, 6)
        '
        'FindContextToolStripMenuItem
        '
        Me.FindContextToolStripMenuItem.Image = My.Resources.Resources.FindHS
        Me.FindContextToolStripMenuItem.Name = "FindContextToolStripMenuItem"
        Me.FindContextToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.FindContextToolStripMenuItem.Text = "查找与替换"
        '
        'C_TwoFontSweptToolStripMenuItem
        '
        Me.C_TwoFontSweptToolStripMenuItem.Name = "C_TwoFontSweptToolStripMenuItem"
        Me.C_TwoFontSweptToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.C_TwoFontSweptToolStripMenuItem.Text = "交替设置当前字符"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(205, 6)
        '
        'CharDistMoreToolStripMenuItem
        '
        Me.CharDistMoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DistAdvToolStripMenuItem, Me.ToolStripSeparator14, Me.CEditHideCharToolStripMenuItem, Me.CInsertHideCharToolStripMenuItem, Me.HideCharToolStripMenuItem, Me.DeleteHideCharToolStripMenuItem, Me.SetupHideToolStripMenuItem})
        Me.CharDistMoreToolStripMenuItem.Name = "CharDistMoreToolStripMenuItem"
        Me.CharDistMoreToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CharDistMoreToolStripMenuItem.Text = "更多字间距设置"
        '
        'DistAdvToolStripMenuItem
        '
        Me.DistAdvToolStripMenuItem.Image = CType(resources.GetObject("DistAdvToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DistAdvToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DistAdvToolStripMenuItem.Name = "DistAdvToolStripMenuItem"
        Me.DistAdvToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.DistAdvToolStripMenuItem.Text = "字间距高级设置"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(201, 6)
        '
        'CEditHideCharToolStripMenuItem
        '
        Me.CEditHideCharToolStripMenuItem.Name = "CEditHideCharToolStripMenuItem"
        Me.CEditHideCharToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CEditHideCharToolStripMenuItem.Text = "修改隐形字符参数"
        Me.CEditHideCharToolStripMenuItem.ToolTipText = "设置当前输入区的隐形字符参数"
        '
        'CInsertHideCharToolStripMenuItem
        '
        Me.CInsertHideCharToolStripMenuItem.Name = "CInsertHideCharToolStripMenuItem"
        Me.CInsertHideCharToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.CInsertHideCharToolStripMenuItem.Text = "插入隐形字符"
        '
        'HideCharToolStripMenuItem
        '
        Me.HideCharToolStripMenuItem.Image = My.Resources.Resources.pageNumberHS
        Me.HideCharToolStripMenuItem.Name = "HideCharToolStripMenuItem"
        Me.HideCharToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.HideCharToolStripMenuItem.Text = "刷新隐形字"
        '
        'DeleteHideCharToolStripMenuItem
        '
        Me.DeleteHideCharToolStripMenuItem.Name = "DeleteHideCharToolStripMenuItem"
        Me.DeleteHideCharToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.DeleteHideCharToolStripMenuItem.Text = "删除隐形字符"
        '
        'SetupHideToolStripMenuItem
        '
        Me.SetupHideToolStripMenuItem.Image = My.Resources.Resources.Hide_font
        Me.SetupHideToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.SetupHideToolStripMenuItem.Name = "SetupHideToolStripMenuItem"
        Me.SetupHideToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SetupHideToolStripMenuItem.Text = "设置隐形字体(所有分区)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(205, 6)
        '
        'Up_Down_ToolStripMenuItem
        '
        Me.Up_Down_ToolStripMenuItem.Image = CType(resources.GetObject("Up_Down_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Up_Down_ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.Up_Down_ToolStripMenuItem.Name = "Up_Down_ToolStripMenuItem"
        Me.Up_Down_ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Up_Down_ToolStripMenuItem.Text = "打开/关闭底部视图区"
        '
        'Left_Right_ToolStripMenuItem
        '
        Me.Left_Right_ToolStripMenuItem.Image = CType(resources.GetObject("Left_Right_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.Left_Right_ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.Left_Right_ToolStripMenuItem.Name = "Left_Right_ToolStripMenuItem"
        Me.Left_Right_ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.Left_Right_ToolStripMenuItem.Text = "打开/关闭右侧视图区"
        '
        'SetSplitterWidthToolStripMenuItem
        '
        Me.SetSplitterWidthToolStripMenuItem.Image = CType(resources.GetObject("SetSplitterWidthToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetSplitterWidthToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SetSplitterWidthToolStripMenuItem.Name = "SetSplitterWidthToolStripMenuItem"
        Me.SetSplitterWidthToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.SetSplitterWidthToolStripMenuItem.Text = "设置输入区分割条的宽度"
        '
        'CloseCurrentBoxToolStripMenuItem
        '
        Me.CloseCurrentBoxToolStripMenuItem.Image = CType(resources.GetObject("CloseCurrentBoxToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseCurrentBoxToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CloseCurrentBoxToolStripMenuItem.Name = "CloseCurrentBoxToolStripMenuItem"
        Me.CloseCurrentBoxToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CloseCurrentBoxToolStripMenuItem.Text = "关闭当前输入区"
        '
        'RtBox2
        '
        Me.RtBox2.AutoWordSelection = True
        Me.RtBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox2.HideSelection = False
        Me.RtBox2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox2.Location = New System.Drawing.Point(22, 5)
        Me.RtBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox2.MaxLength = 0
        Me.RtBox2.Name = "RtBox2"
        Me.RtBox2.Size = New System.Drawing.Size(478, 24)
        Me.RtBox2.TabIndex = 7
        Me.RtBox2.Text = ""
        Me.RtBox2.WordWrap = False
        '
        'SplitRT34567890
        '
        Me.SplitRT34567890.Location = New System.Drawing.Point(6, 11)
        Me.SplitRT34567890.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT34567890.Name = "SplitRT34567890"
        '
        'SplitRT34567890.Panel1
        '
        Me.SplitRT34567890.Panel1.Controls.Add(Me.SplitRT3456)
        '
        'SplitRT34567890.Panel2
        '
        Me.SplitRT34567890.Panel2.Controls.Add(Me.SplitRT7890)
        Me.SplitRT34567890.Size = New System.Drawing.Size(535, 257)
        Me.SplitRT34567890.SplitterDistance = 264
        Me.SplitRT34567890.TabIndex = 10
        '
        'SplitRT3456
        '
        Me.SplitRT3456.BackColor = System.Drawing.Color.Gainsboro
        Me.SplitRT3456.Location = New System.Drawing.Point(0, 0)
        Me.SplitRT3456.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT3456.Name = "SplitRT3456"
        Me.SplitRT3456.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT3456.Panel1
        '
        Me.SplitRT3456.Panel1.Controls.Add(Me.SplitRT34)
        Me.SplitRT3456.Panel1MinSize = 20
        '
        'SplitRT3456.Panel2
        '
        Me.SplitRT3456.Panel2.Controls.Add(Me.SplitRT56)
        Me.SplitRT3456.Panel2MinSize = 20
        Me.SplitRT3456.Size = New System.Drawing.Size(252, 244)
        Me.SplitRT3456.SplitterDistance = 114
        Me.SplitRT3456.TabIndex = 9
        '
        'SplitRT34
        '
        Me.SplitRT34.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT34.Location = New System.Drawing.Point(10, 9)
        Me.SplitRT34.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT34.Name = "SplitRT34"
        Me.SplitRT34.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT34.Panel1
        '
        Me.SplitRT34.Panel1.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT34.Panel1.Controls.Add(Me.RtBox3)
        Me.SplitRT34.Panel1MinSize = 12
        '
        'SplitRT34.Panel2
        '
        Me.SplitRT34.Panel2.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT34.Panel2.Controls.Add(Me.RtBox4)
        Me.SplitRT34.Panel2MinSize = 12
        Me.SplitRT34.Size = New System.Drawing.Size(230, 100)
        Me.SplitRT34.SplitterDistance = 47
        Me.SplitRT34.TabIndex = 0
        '
        'RtBox3
        '
        Me.RtBox3.AutoWordSelection = True
        Me.RtBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox3.HideSelection = False
        Me.RtBox3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox3.Location = New System.Drawing.Point(24, 7)
        Me.RtBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox3.MaxLength = 0
        Me.RtBox3.Name = "RtBox3"
        Me.RtBox3.Size = New System.Drawing.Size(187, 24)
        Me.RtBox3.TabIndex = 8
        Me.RtBox3.Text = ""
        Me.RtBox3.WordWrap = False
        '
        'RtBox4
        '
        Me.RtBox4.AutoWordSelection = True
        Me.RtBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox4.HideSelection = False
        Me.RtBox4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox4.Location = New System.Drawing.Point(24, 9)
        Me.RtBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox4.MaxLength = 0
        Me.RtBox4.Name = "RtBox4"
        Me.RtBox4.Size = New System.Drawing.Size(187, 24)
        Me.RtBox4.TabIndex = 9
        Me.RtBox4.Text = ""
        Me.RtBox4.WordWrap = False
        '
        'SplitRT56
        '
        Me.SplitRT56.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT56.Location = New System.Drawing.Point(10, 3)
        Me.SplitRT56.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT56.Name = "SplitRT56"
        Me.SplitRT56.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT56.Panel1
        '
        Me.SplitRT56.Panel1.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT56.Panel1.Controls.Add(Me.RtBox5)
        Me.SplitRT56.Panel1MinSize = 12
        '
        'SplitRT56.Panel2
        '
        Me.SplitRT56.Panel2.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT56.Panel2.Controls.Add(Me.RtBox6)
        Me.SplitRT56.Panel2MinSize = 12
        Me.SplitRT56.Size = New System.Drawing.Size(230, 120)
        Me.SplitRT56.SplitterDistance = 64
        Me.SplitRT56.TabIndex = 0
        '
        'RtBox5
        '
        Me.RtBox5.AutoWordSelection = True
        Me.RtBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox5.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox5.HideSelection = False
        Me.RtBox5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox5.Location = New System.Drawing.Point(24, 20)
        Me.RtBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox5.MaxLength = 0
        Me.RtBox5.Name = "RtBox5"
        Me.RtBox5.Size = New System.Drawing.Size(187, 24)
        Me.RtBox5.TabIndex = 10
        Me.RtBox5.Text = ""
        Me.RtBox5.WordWrap = False
        '
        'RtBox6
        '
        Me.RtBox6.AutoWordSelection = True
        Me.RtBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox6.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox6.HideSelection = False
        Me.RtBox6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox6.Location = New System.Drawing.Point(24, 16)
        Me.RtBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox6.MaxLength = 0
        Me.RtBox6.Name = "RtBox6"
        Me.RtBox6.Size = New System.Drawing.Size(187, 24)
        Me.RtBox6.TabIndex = 11
        Me.RtBox6.Text = ""
        Me.RtBox6.WordWrap = False
        '
        'SplitRT7890
        '
        Me.SplitRT7890.BackColor = System.Drawing.SystemColors.Control
        Me.SplitRT7890.Location = New System.Drawing.Point(0, 0)
        Me.SplitRT7890.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT7890.Name = "SplitRT7890"
        Me.SplitRT7890.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT7890.Panel1
        '
        Me.SplitRT7890.Panel1.Controls.Add(Me.SplitRT78)
        Me.SplitRT7890.Panel1MinSize = 20
        '
        'SplitRT7890.Panel2
        '
        Me.SplitRT7890.Panel2.Controls.Add(Me.SplitRT90)
        Me.SplitRT7890.Panel2MinSize = 20
        Me.SplitRT7890.Size = New System.Drawing.Size(257, 244)
        Me.SplitRT7890.SplitterDistance = 112
        Me.SplitRT7890.TabIndex = 10
        '
        'SplitRT78
        '
        Me.SplitRT78.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT78.Location = New System.Drawing.Point(10, 9)
        Me.SplitRT78.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT78.Name = "SplitRT78"
        Me.SplitRT78.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT78.Panel1
        '
        Me.SplitRT78.Panel1.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT78.Panel1.Controls.Add(Me.RtBox7)
        Me.SplitRT78.Panel1MinSize = 12
        '
        'SplitRT78.Panel2
        '
        Me.SplitRT78.Panel2.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT78.Panel2.Controls.Add(Me.RtBox8)
        Me.SplitRT78.Panel2MinSize = 12
        Me.SplitRT78.Size = New System.Drawing.Size(230, 100)
        Me.SplitRT78.SplitterDistance = 48
        Me.SplitRT78.TabIndex = 0
        '
        'RtBox7
        '
        Me.RtBox7.AutoWordSelection = True
        Me.RtBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox7.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox7.HideSelection = False
        Me.RtBox7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox7.Location = New System.Drawing.Point(14, 12)
        Me.RtBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox7.MaxLength = 0
        Me.RtBox7.Name = "RtBox7"
        Me.RtBox7.Size = New System.Drawing.Size(198, 24)
        Me.RtBox7.TabIndex = 12
        Me.RtBox7.Text = ""
        Me.RtBox7.WordWrap = False
        '
        'RtBox8
        '
        Me.RtBox8.AutoWordSelection = True
        Me.RtBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox8.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox8.HideSelection = False
        Me.RtBox8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox8.Location = New System.Drawing.Point(14, 8)
        Me.RtBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox8.MaxLength = 0
        Me.RtBox8.Name = "RtBox8"
        Me.RtBox8.Size = New System.Drawing.Size(198, 24)
        Me.RtBox8.TabIndex = 13
        Me.RtBox8.Text = ""
        Me.RtBox8.WordWrap = False
        '
        'SplitRT90
        '
        Me.SplitRT90.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT90.Location = New System.Drawing.Point(9, 7)
        Me.SplitRT90.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitRT90.Name = "SplitRT90"
        Me.SplitRT90.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitRT90.Panel1
        '
        Me.SplitRT90.Panel1.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT90.Panel1.Controls.Add(Me.RtBox9)
        Me.SplitRT90.Panel1MinSize = 12
        '
        'SplitRT90.Panel2
        '
        Me.SplitRT90.Panel2.BackColor = System.Drawing.Color.SlateBlue
        Me.SplitRT90.Panel2.Controls.Add(Me.RtBox10)
        Me.SplitRT90.Panel2MinSize = 12
        Me.SplitRT90.Size = New System.Drawing.Size(231, 112)
        Me.SplitRT90.SplitterDistance = 56
        Me.SplitRT90.TabIndex = 0
        '
        'RtBox9
        '
        Me.RtBox9.AutoWordSelection = True
        Me.RtBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox9.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox9.HideSelection = False
        Me.RtBox9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox9.Location = New System.Drawing.Point(15, 13)
        Me.RtBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox9.MaxLength = 0
        Me.RtBox9.Name = "RtBox9"
        Me.RtBox9.Size = New System.Drawing.Size(198, 24)
        Me.RtBox9.TabIndex = 11
        Me.RtBox9.Text = ""
        Me.RtBox9.WordWrap = False
        '
        'RtBox10
        '
        Me.RtBox10.AutoWordSelection = True
        Me.RtBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtBox10.ContextMenuStrip = Me.ContextMenuStrip1
        Me.RtBox10.HideSelection = False
        Me.RtBox10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.RtBox10.Location = New System.Drawing.Point(15, 17)
        Me.RtBox10.Margin = New System.Windows.Forms.Padding(2)
        Me.RtBox10.MaxLength = 0
        Me.RtBox10.Name = "RtBox10"
        Me.RtBox10.Size = New System.Drawing.Size(198, 24)
        Me.RtBox10.TabIndex = 11
        Me.RtBox10.Text = ""
        Me.RtBox10.WordWrap = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBoxOther)
        Me.Panel1.Controls.Add(Me.GroupBox_TextAngle)
        Me.Panel1.Controls.Add(Me.GroupBoxFillType)
        Me.Panel1.Controls.Add(Me.GroupBox_Local_HZK)
        Me.Panel1.Controls.Add(Me.GroupBoxLineToLine)
        Me.Panel1.Controls.Add(Me.GroupBoxAlign)
        Me.Panel1.Controls.Add(Me.GroupBoxMth)
        Me.Panel1.Controls.Add(Me.GroupBoxOut)
        Me.Panel1.Controls.Add(Me.GroupBoxArc)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Panel1.Size = New System.Drawing.Size(306, 354)
        Me.Panel1.TabIndex = 2
        '
        'GroupBoxOther
        '
        Me.GroupBoxOther.Controls.Add(Me.LabelFontDistType)
        Me.GroupBoxOther.Controls.Add(Me.LabelEditFontDist)
        Me.GroupBoxOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxOther.Location = New System.Drawing.Point(2, 1022)
        Me.GroupBoxOther.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBoxOther.Name = "GroupBoxOther"
        Me.GroupBoxOther.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxOther.Size = New System.Drawing.Size(186, 42)
        Me.GroupBoxOther.TabIndex = 21
        Me.GroupBoxOther.TabStop = False
        Me.GroupBoxOther.Text = "其他设置"
        '
        'LabelFontDistType
        '
        Me.LabelFontDistType.AutoSize = True
        Me.LabelFontDistType.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelFontDistType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelFontDistType.Location = New System.Drawing.Point(2, 18)
        Me.LabelFontDistType.Name = "LabelFontDistType"
        Me.LabelFontDistType.Size = New System.Drawing.Size(131, 12)
        Me.LabelFontDistType.TabIndex = 110
        Me.LabelFontDistType.Text = "排布圆与字间距测量点1"
        Me.LabelFontDistType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEditFontDist
        '
        Me.LabelEditFontDist.BackColor = System.Drawing.SystemColors.Control
        Me.LabelEditFontDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEditFontDist.ContextMenuStrip = Me.ContextMenuStripFontJust
        Me.LabelEditFontDist.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabelEditFontDist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelEditFontDist.ImageIndex = 3
        Me.LabelEditFontDist.ImageList = Me.ImageList_FontJustIcon
        Me.LabelEditFontDist.Location = New System.Drawing.Point(148, 12)
        Me.LabelEditFontDist.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelEditFontDist.Name = "LabelEditFontDist"
        Me.LabelEditFontDist.Size = New System.Drawing.Size(34, 26)
        Me.LabelEditFontDist.TabIndex = 109
        Me.LabelEditFontDist.Text = " "
        Me.LabelEditFontDist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LabelEditFontDist, "字体排布圆以及字间距的测量位置(经过倾斜变形或圆弧化变形后，字间距的测量位置只能以字体中部为准，其他测量位置会出现误差)")
        '
        'ContextMenuStripFontJust
        '
        Me.ContextMenuStripFontJust.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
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
        'ImageList_FontJustIcon
        '
        Me.ImageList_FontJustIcon.ImageStream = CType(resources.GetObject("ImageList_FontJustIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_FontJustIcon.TransparentColor = System.Drawing.Color.White
        Me.ImageList_FontJustIcon.Images.SetKeyName(0, "top_coner.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(1, "top.bmp")
        Me.ImageList_FontJustIcon.Images.SetKeyName(2, "top-mid.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(3, "Mid.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(4, "bot-mid.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(5, "bot.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(6, "bot_coner.png")
        Me.ImageList_FontJustIcon.Images.SetKeyName(7, "Mid_side.png")
        '
        'GroupBox_TextAngle
        '
        Me.GroupBox_TextAngle.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_TextAngle.Controls.Add(Me.CheckBoxAutoAngleAccurate)
        Me.GroupBox_TextAngle.Controls.Add(Me.CheckBoxAutoNormalAngle_Line)
        Me.GroupBox_TextAngle.Controls.Add(Me.CheckBoxAutoNormalAngle)
        Me.GroupBox_TextAngle.Controls.Add(Me.Label_NormalAngle)
        Me.GroupBox_TextAngle.Controls.Add(Me.TextBoxNormalAngle)
        Me.GroupBox_TextAngle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_TextAngle.Location = New System.Drawing.Point(2, 488)
        Me.GroupBox_TextAngle.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox_TextAngle.Name = "GroupBox_TextAngle"
        Me.GroupBox_TextAngle.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_TextAngle.Size = New System.Drawing.Size(186, 68)
        Me.GroupBox_TextAngle.TabIndex = 20
        Me.GroupBox_TextAngle.TabStop = False
        Me.GroupBox_TextAngle.Text = "第一区字体高度预压缩设置"
        '
        'CheckBoxAutoAngleAccurate
        '
        Me.CheckBoxAutoAngleAccurate.AutoSize = True
        Me.CheckBoxAutoAngleAccurate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutoAngleAccurate.Location = New System.Drawing.Point(2, 44)
        Me.CheckBoxAutoAngleAccurate.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAutoAngleAccurate.Name = "CheckBoxAutoAngleAccurate"
        Me.CheckBoxAutoAngleAccurate.Size = New System.Drawing.Size(105, 16)
        Me.CheckBoxAutoAngleAccurate.TabIndex = 120
        Me.CheckBoxAutoAngleAccurate.Text = "按曲面弧长压缩"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAutoAngleAccurate, "不勾选此项，字高按照曲面上的弦长压缩； 勾选，字高按照曲面上的弧长压缩")
        Me.CheckBoxAutoAngleAccurate.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoNormalAngle_Line
        '
        Me.CheckBoxAutoNormalAngle_Line.AutoSize = True
        Me.CheckBoxAutoNormalAngle_Line.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutoNormalAngle_Line.Location = New System.Drawing.Point(112, 44)
        Me.CheckBoxAutoNormalAngle_Line.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAutoNormalAngle_Line.Name = "CheckBoxAutoNormalAngle_Line"
        Me.CheckBoxAutoNormalAngle_Line.Size = New System.Drawing.Size(69, 16)
        Me.CheckBoxAutoNormalAngle_Line.TabIndex = 119
        Me.CheckBoxAutoNormalAngle_Line.Text = "压缩行距"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAutoNormalAngle_Line, "勾选此项，行间距也会和字高同步压缩，每行文字中心线也会向整体中心圆弧移动")
        Me.CheckBoxAutoNormalAngle_Line.UseVisualStyleBackColor = True
        '
        'CheckBoxAutoNormalAngle
        '
        Me.CheckBoxAutoNormalAngle.AutoSize = True
        Me.CheckBoxAutoNormalAngle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxAutoNormalAngle.Location = New System.Drawing.Point(136, 20)
        Me.CheckBoxAutoNormalAngle.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxAutoNormalAngle.Name = "CheckBoxAutoNormalAngle"
        Me.CheckBoxAutoNormalAngle.Size = New System.Drawing.Size(45, 16)
        Me.CheckBoxAutoNormalAngle.TabIndex = 118
        Me.CheckBoxAutoNormalAngle.Text = "自动"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAutoNormalAngle, "自动获取每行的法向偏角，分别压缩每行文字的高度")
        Me.CheckBoxAutoNormalAngle.UseVisualStyleBackColor = True
        '
        'Label_NormalAngle
        '
        Me.Label_NormalAngle.AutoSize = True
        Me.Label_NormalAngle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_NormalAngle.Location = New System.Drawing.Point(4, 20)
        Me.Label_NormalAngle.Name = "Label_NormalAngle"
        Me.Label_NormalAngle.Size = New System.Drawing.Size(53, 12)
        Me.Label_NormalAngle.TabIndex = 7
        Me.Label_NormalAngle.Text = "法向角05"
        Me.Label_NormalAngle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_NormalAngle, "选择被加工曲面，提取法向角。单击鼠标右键，可以输入通过字体高度压缩比来换算成法向角")
        '
        'TextBoxNormalAngle
        '
        Me.TextBoxNormalAngle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxNormalAngle.Location = New System.Drawing.Point(62, 18)
        Me.TextBoxNormalAngle.Name = "TextBoxNormalAngle"
        Me.TextBoxNormalAngle.Size = New System.Drawing.Size(66, 21)
        Me.TextBoxNormalAngle.TabIndex = 8
        Me.TextBoxNormalAngle.Text = "0"
        '
        'GroupBoxFillType
        '
        Me.GroupBoxFillType.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxFillType.Controls.Add(Me.TextBoxParamFill)
        Me.GroupBoxFillType.Controls.Add(Me.LabelGetArcJournal)
        Me.GroupBoxFillType.Controls.Add(Me.CheckBoxFillLen_StartEnd)
    End Sub
End Class
