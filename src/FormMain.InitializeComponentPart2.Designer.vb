Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        '
        'SetAllTempleteToolStripMenuItem
        '
        Me.SetAllTempleteToolStripMenuItem.Text = "把当前配置保存为启动模板-包括输入区文字"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.ExitToolStripMenuItem.Text = "退出"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AFontToolStripMenuItem, Me.BFontToolStripMenuItem, Me.A_NX_FontToolStripMenuItem, Me.B_NX_FontToolStripMenuItem, Me.ToolStripSeparator20, Me.HideFontToolStripMenuItem, Me.ToolStripSeparator42, Me.SetToFont1ToolStripMenuItem, Me.SetToFont2ToolStripMenuItem, Me.TwoFontSweptToolStripMenuItem, Me.ToolStripSeparator2, Me.AllToolStripMenuItem, Me.Cut2ToolStripMenuItem, Me.Copy2ToolStripMenuItem, Me.Paste2ToolStripMenuItem, Me.DelToolStripMenuItem, Me.ToolStripSeparator15, Me.FindToolStripMenuItem, Me.CapitalToolStripMenuItem, Me.RevToolStripMenuItem, Me.ToolStripSeparator5, Me.EditHideCharToolStripMenuItem, Me.InsertHideCharToolStripMenuItem, Me.DelHideCharToolStripMenuItem, Me.HilightToolStripMenuItem, Me.ToolStripSeparator38, Me.SmplyToolStripMenuItem, Me.JoinTanToolStripMenuItem, Me.JoinToolStripMenuItem, Me.OffsetCurveToolStripMenuItem, Me.FillCurveToolStripMenuItem, Me.VentHoleToolStripMenuItem, Me.VentLineToolStripMenuItem, Me.ToolStripSeparator53, Me.ScaleTransCurveToolStripMenuItem, Me.SeparateLineCharToolStripButtonToolStripMenuItem, Me.SeparateArcCharToolStripButtonToolStripMenuItem, Me.ToolStripSeparator40, Me.DeleteShortCurveToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "编辑"
        '
        'AFontToolStripMenuItem
        '
        Me.AFontToolStripMenuItem.Image = My.Resources.Resources.First_font
        Me.AFontToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AFontToolStripMenuItem.Name = "AFontToolStripMenuItem"
        Me.AFontToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AFontToolStripMenuItem.Text = "设置一类字1"
        '
        'BFontToolStripMenuItem
        '
        Me.BFontToolStripMenuItem.Image = My.Resources.Resources.Color_font
        Me.BFontToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.BFontToolStripMenuItem.Name = "BFontToolStripMenuItem"
        Me.BFontToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BFontToolStripMenuItem.Text = "设置二类字1"
        '
        'A_NX_FontToolStripMenuItem
        '
        Me.A_NX_FontToolStripMenuItem.Image = My.Resources.Resources.First_font
        Me.A_NX_FontToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.A_NX_FontToolStripMenuItem.Name = "A_NX_FontToolStripMenuItem"
        Me.A_NX_FontToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.A_NX_FontToolStripMenuItem.Text = "设置一类字1 (NX)"
        '
        'B_NX_FontToolStripMenuItem
        '
        Me.B_NX_FontToolStripMenuItem.Image = My.Resources.Resources.Color_font
        Me.B_NX_FontToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.B_NX_FontToolStripMenuItem.Name = "B_NX_FontToolStripMenuItem"
        Me.B_NX_FontToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.B_NX_FontToolStripMenuItem.Text = "设置二类字1 (NX)"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(199, 6)
        '
        'HideFontToolStripMenuItem
        '
        Me.HideFontToolStripMenuItem.Image = My.Resources.Resources.Hide_font
        Me.HideFontToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.HideFontToolStripMenuItem.Name = "HideFontToolStripMenuItem"
        Me.HideFontToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.HideFontToolStripMenuItem.Text = "设置隐形字体(所有分区)"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(199, 6)
        '
        'SetToFont1ToolStripMenuItem
        '
        Me.SetToFont1ToolStripMenuItem.Name = "SetToFont1ToolStripMenuItem"
        Me.SetToFont1ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SetToFont1ToolStripMenuItem.Text = "将当前字符设为一类字"
        '
        'SetToFont2ToolStripMenuItem
        '
        Me.SetToFont2ToolStripMenuItem.Name = "SetToFont2ToolStripMenuItem"
        Me.SetToFont2ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SetToFont2ToolStripMenuItem.Text = "将当前字符设为二类字"
        '
        'TwoFontSweptToolStripMenuItem
        '
        Me.TwoFontSweptToolStripMenuItem.Name = "TwoFontSweptToolStripMenuItem"
        Me.TwoFontSweptToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TwoFontSweptToolStripMenuItem.Text = "交替设置当前字符"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AllToolStripMenuItem.Text = "全选"
        '
        'Cut2ToolStripMenuItem
        '
        Me.Cut2ToolStripMenuItem.Image = My.Resources.Resources.CutHS
        Me.Cut2ToolStripMenuItem.Name = "Cut2ToolStripMenuItem"
        Me.Cut2ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Cut2ToolStripMenuItem.Text = "剪切"
        '
        'Copy2ToolStripMenuItem
        '
        Me.Copy2ToolStripMenuItem.Image = My.Resources.Resources.CopyHS
        Me.Copy2ToolStripMenuItem.Name = "Copy2ToolStripMenuItem"
        Me.Copy2ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Copy2ToolStripMenuItem.Text = "复制"
        '
        'Paste2ToolStripMenuItem
        '
        Me.Paste2ToolStripMenuItem.Image = My.Resources.Resources.PasteHS
        Me.Paste2ToolStripMenuItem.Name = "Paste2ToolStripMenuItem"
        Me.Paste2ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.Paste2ToolStripMenuItem.Text = "粘贴"
        '
        'DelToolStripMenuItem
        '
        Me.DelToolStripMenuItem.Name = "DelToolStripMenuItem"
        Me.DelToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DelToolStripMenuItem.Text = "删除"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(199, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Image = My.Resources.Resources.FindHS
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.FindToolStripMenuItem.Text = "查找与替换"
        '
        'CapitalToolStripMenuItem
        '
        Me.CapitalToolStripMenuItem.Name = "CapitalToolStripMenuItem"
        Me.CapitalToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CapitalToolStripMenuItem.Text = "大小写转换"
        '
        'RevToolStripMenuItem
        '
        Me.RevToolStripMenuItem.Image = My.Resources.Resources.Edit_UndoHS
        Me.RevToolStripMenuItem.Name = "RevToolStripMenuItem"
        Me.RevToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.RevToolStripMenuItem.Text = "倒序排列"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(199, 6)
        '
        'EditHideCharToolStripMenuItem
        '
        Me.EditHideCharToolStripMenuItem.Name = "EditHideCharToolStripMenuItem"
        Me.EditHideCharToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.EditHideCharToolStripMenuItem.Text = "修改隐形字符参数"
        '
        'InsertHideCharToolStripMenuItem
        '
        Me.InsertHideCharToolStripMenuItem.Name = "InsertHideCharToolStripMenuItem"
        Me.InsertHideCharToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.InsertHideCharToolStripMenuItem.Text = "插入隐形字符"
        '
        'DelHideCharToolStripMenuItem
        '
        Me.DelHideCharToolStripMenuItem.Name = "DelHideCharToolStripMenuItem"
        Me.DelHideCharToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DelHideCharToolStripMenuItem.Text = "删除隐形字符"
        '
        'HilightToolStripMenuItem
        '
        Me.HilightToolStripMenuItem.Image = My.Resources.Resources.pageNumberHS
        Me.HilightToolStripMenuItem.Name = "HilightToolStripMenuItem"
        Me.HilightToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.HilightToolStripMenuItem.Text = "刷新隐形字"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(199, 6)
        '
        'SmplyToolStripMenuItem
        '
        Me.SmplyToolStripMenuItem.Image = My.Resources.Resources.简化曲线
        Me.SmplyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SmplyToolStripMenuItem.Name = "SmplyToolStripMenuItem"
        Me.SmplyToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SmplyToolStripMenuItem.Text = "分解曲线"
        Me.SmplyToolStripMenuItem.ToolTipText = "分解曲线"
        '
        'JoinTanToolStripMenuItem
        '
        Me.JoinTanToolStripMenuItem.Image = My.Resources.Resources.合并相切曲线
        Me.JoinTanToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.JoinTanToolStripMenuItem.Name = "JoinTanToolStripMenuItem"
        Me.JoinTanToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.JoinTanToolStripMenuItem.Text = "合并相切曲线"
        '
        'JoinToolStripMenuItem
        '
        Me.JoinToolStripMenuItem.Image = My.Resources.Resources.合并曲线
        Me.JoinToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.JoinToolStripMenuItem.Name = "JoinToolStripMenuItem"
        Me.JoinToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.JoinToolStripMenuItem.Text = "合并曲线"
        '
        'OffsetCurveToolStripMenuItem
        '
        Me.OffsetCurveToolStripMenuItem.Image = My.Resources.Resources.offset
        Me.OffsetCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.OffsetCurveToolStripMenuItem.Name = "OffsetCurveToolStripMenuItem"
        Me.OffsetCurveToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.OffsetCurveToolStripMenuItem.Text = "偏置轮廓"
        '
        'FillCurveToolStripMenuItem
        '
        Me.FillCurveToolStripMenuItem.Image = My.Resources.Resources.剖面线
        Me.FillCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.FillCurveToolStripMenuItem.Name = "FillCurveToolStripMenuItem"
        Me.FillCurveToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.FillCurveToolStripMenuItem.Text = "图案填充"
        '
        'VentHoleToolStripMenuItem
        '
        Me.VentHoleToolStripMenuItem.Image = CType(resources.GetObject("VentHoleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VentHoleToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.VentHoleToolStripMenuItem.Name = "VentHoleToolStripMenuItem"
        Me.VentHoleToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.VentHoleToolStripMenuItem.Text = "排气孔"
        '
        'VentLineToolStripMenuItem
        '
        Me.VentLineToolStripMenuItem.Image = CType(resources.GetObject("VentLineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VentLineToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.VentLineToolStripMenuItem.Name = "VentLineToolStripMenuItem"
        Me.VentLineToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.VentLineToolStripMenuItem.Text = "排气线"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(199, 6)
        '
        'ScaleTransCurveToolStripMenuItem
        '
        Me.ScaleTransCurveToolStripMenuItem.Image = My.Resources.Resources.字体压缩
        Me.ScaleTransCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ScaleTransCurveToolStripMenuItem.Name = "ScaleTransCurveToolStripMenuItem"
        Me.ScaleTransCurveToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ScaleTransCurveToolStripMenuItem.Text = "贴合曲线-不完全参数化"
        '
        'SeparateLineCharToolStripButtonToolStripMenuItem
        '
        Me.SeparateLineCharToolStripButtonToolStripMenuItem.Image = CType(resources.GetObject("SeparateLineCharToolStripButtonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SeparateLineCharToolStripButtonToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SeparateLineCharToolStripButtonToolStripMenuItem.Name = "SeparateLineCharToolStripButtonToolStripMenuItem"
        Me.SeparateLineCharToolStripButtonToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SeparateLineCharToolStripButtonToolStripMenuItem.Text = "重排非参直线文字"
        '
        'SeparateArcCharToolStripButtonToolStripMenuItem
        '
        Me.SeparateArcCharToolStripButtonToolStripMenuItem.Image = CType(resources.GetObject("SeparateArcCharToolStripButtonToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SeparateArcCharToolStripButtonToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SeparateArcCharToolStripButtonToolStripMenuItem.Name = "SeparateArcCharToolStripButtonToolStripMenuItem"
        Me.SeparateArcCharToolStripButtonToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SeparateArcCharToolStripButtonToolStripMenuItem.Text = "重排非参圆弧文字"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(199, 6)
        '
        'DeleteShortCurveToolStripMenuItem
        '
        Me.DeleteShortCurveToolStripMenuItem.Image = My.Resources.Resources.删除小线段
        Me.DeleteShortCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteShortCurveToolStripMenuItem.Name = "DeleteShortCurveToolStripMenuItem"
        Me.DeleteShortCurveToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteShortCurveToolStripMenuItem.Text = "删除碎线段"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.DeleteHS
        Me.DeleteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteToolStripMenuItem.Text = "删除文字"
        '
        'BtnsGroupToolStripMenuItem
        '
        Me.BtnsGroupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdToolStripMenuItem, Me.CreateTransText2ToolStripMenuItem, Me.UpdateWidthRelocatToolStripMenuItem, Me.UpdateWidthProjToolStripMenuItem, Me.UpdateWidthWrapToolStripMenuItem, Me.UpdateWidthIniTextToolStripMenuItem, Me.UpdAdvToolStripMenuItem, Me.UpdAtonceToolStripMenuItem, Me.ToolStripSeparator29, Me.CreateNewTextToolStripMenuItem, Me.ToolStripSeparator39, Me.AcadOutToolStripMenuItem, Me.GroupCurveToAcadToolStripMenuItem, Me.ToolStripSeparator51, Me.HZKToolStripMenuItem})
        Me.BtnsGroupToolStripMenuItem.Name = "BtnsGroupToolStripMenuItem"
        Me.BtnsGroupToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.BtnsGroupToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.BtnsGroupToolStripMenuItem.Text = "输出"
        '
        'UpdToolStripMenuItem
        '
        Me.UpdToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.UpdToolStripMenuItem.Image = CType(resources.GetObject("UpdToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdToolStripMenuItem.Name = "UpdToolStripMenuItem"
        Me.UpdToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.UpdToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdToolStripMenuItem.Text = "绘制"
        '
        'CreateTransText2ToolStripMenuItem
        '
        Me.CreateTransText2ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CreateTransText2ToolStripMenuItem.Name = "CreateTransText2ToolStripMenuItem"
        Me.CreateTransText2ToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.CreateTransText2ToolStripMenuItem.Text = "更新-定位于曲面"
        '
        'UpdateWidthRelocatToolStripMenuItem
        '
        Me.UpdateWidthRelocatToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdateWidthRelocatToolStripMenuItem.Name = "UpdateWidthRelocatToolStripMenuItem"
        Me.UpdateWidthRelocatToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdateWidthRelocatToolStripMenuItem.Text = "更新-带实体文字"
        '
        'UpdateWidthProjToolStripMenuItem
        '
        Me.UpdateWidthProjToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdateWidthProjToolStripMenuItem.Name = "UpdateWidthProjToolStripMenuItem"
        Me.UpdateWidthProjToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdateWidthProjToolStripMenuItem.Text = "更新-带投影文字"
        '
        'UpdateWidthWrapToolStripMenuItem
        '
        Me.UpdateWidthWrapToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdateWidthWrapToolStripMenuItem.Name = "UpdateWidthWrapToolStripMenuItem"
        Me.UpdateWidthWrapToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdateWidthWrapToolStripMenuItem.Text = "更新-带贴合文字"
        '
        'UpdateWidthIniTextToolStripMenuItem
        '
        Me.UpdateWidthIniTextToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdateWidthIniTextToolStripMenuItem.Name = "UpdateWidthIniTextToolStripMenuItem"
        Me.UpdateWidthIniTextToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdateWidthIniTextToolStripMenuItem.Text = "更新-原始文字"
        '
        'UpdAdvToolStripMenuItem
        '
        Me.UpdAdvToolStripMenuItem.Image = CType(resources.GetObject("UpdAdvToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdAdvToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdAdvToolStripMenuItem.Name = "UpdAdvToolStripMenuItem"
        Me.UpdAdvToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdAdvToolStripMenuItem.Text = "更新-根据编号"
        '
        'UpdAtonceToolStripMenuItem
        '
        Me.UpdAtonceToolStripMenuItem.Image = CType(resources.GetObject("UpdAtonceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdAtonceToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpdAtonceToolStripMenuItem.Name = "UpdAtonceToolStripMenuItem"
        Me.UpdAtonceToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.UpdAtonceToolStripMenuItem.Text = "拾取并立即更新"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(263, 6)
        '
        'CreateNewTextToolStripMenuItem
        '
        Me.CreateNewTextToolStripMenuItem.Name = "CreateNewTextToolStripMenuItem"
        Me.CreateNewTextToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.CreateNewTextToolStripMenuItem.Text = "复制当前文字块"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(263, 6)
        '
        'AcadOutToolStripMenuItem
        '
        Me.AcadOutToolStripMenuItem.Image = CType(resources.GetObject("AcadOutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AcadOutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.AcadOutToolStripMenuItem.Name = "AcadOutToolStripMenuItem"
        Me.AcadOutToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.AcadOutToolStripMenuItem.Text = "输出所选曲线到中望CAD或AutoCAD"
        '
        'GroupCurveToAcadToolStripMenuItem
        '
        Me.GroupCurveToAcadToolStripMenuItem.Image = CType(resources.GetObject("GroupCurveToAcadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GroupCurveToAcadToolStripMenuItem.Name = "GroupCurveToAcadToolStripMenuItem"
        Me.GroupCurveToAcadToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.GroupCurveToAcadToolStripMenuItem.Text = "成组输出到中望CAD或AutoCAD"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(263, 6)
        '
        'HZKToolStripMenuItem
        '
        Me.HZKToolStripMenuItem.Image = My.Resources.Resources.活块图
        Me.HZKToolStripMenuItem.Name = "HZKToolStripMenuItem"
        Me.HZKToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.HZKToolStripMenuItem.Text = "输出活字块图纸"
        '
        'SetUpToolStripMenuItem
        '
        Me.SetUpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator21, Me.FontPathStripMenuItem, Me.DataSetupToolStripMenuItem, Me.SetUp_PublicToolStripMenuItem, Me.ToolStripSeparator18, Me.OptionToolStripMenuItem})
        Me.SetUpToolStripMenuItem.Name = "SetUpToolStripMenuItem"
        Me.SetUpToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.SetUpToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.SetUpToolStripMenuItem.Text = "设置"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(143, 6)
        '
        'FontPathStripMenuItem
        '
        Me.FontPathStripMenuItem.Name = "FontPathStripMenuItem"
        Me.FontPathStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.FontPathStripMenuItem.Text = "字库路径"
        '
        'DataSetupToolStripMenuItem
        '
        Me.DataSetupToolStripMenuItem.Name = "DataSetupToolStripMenuItem"
        Me.DataSetupToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.DataSetupToolStripMenuItem.Text = "精度以及颜色"
        '
        'SetUp_PublicToolStripMenuItem
        '
        Me.SetUp_PublicToolStripMenuItem.Name = "SetUp_PublicToolStripMenuItem"
        Me.SetUp_PublicToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SetUp_PublicToolStripMenuItem.Text = "全局设置"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(143, 6)
        '
        'OptionToolStripMenuItem
        '
        Me.OptionToolStripMenuItem.Name = "OptionToolStripMenuItem"
        Me.OptionToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.OptionToolStripMenuItem.Text = "选项"
        '
        'ToolToolStripMenuItem
        '
        Me.ToolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemExp, Me.ToolStripSeparator47, Me.SmoothSplineToolStripMenuItem, Me.ChangeSplineToCubicToolStripMenuItem, Me.ToolStripSeparator9, Me.MakeLibToolStripMenuItem, Me.CreatFontToolStripMenuItem, Me.CombFontFileToolStripMenuItem, Me.ToolStripSeparator25, Me.CreatNormal3DTextToolStripMenuItem, Me.ExtrodeToolStripMenuItem, Me.ToolStripSeparator28, Me.CleanSourcefileToolStripMenuItem, Me.CleanArcTextToolStripMenuItem, Me.ToolStripSeparator41, Me.ArcToLineToolStripMenuItem, Me.UnWrapCurveToolStripMenuItem, Me.OutOffsetLineToolStripMenuItem, Me.ToolStripSeparator33, Me.TireComputToolStripMenuItem, Me.ReCreateCircleToolStripMenuItem, Me.Pt3ToCenToolStripMenuItem, Me.ToolStripSeparator48, Me.CreatNormalVectToolStripMenuItem, Me.ReLocationCurveToolStripMenuItem, Me.ToolStripSeparator56, Me.CheckCurveLoopToolStripMenuItem, Me.ToolStripSeparator52, Me.InputCombToolStripMenuItem, Me.TransToolStripMenuItem, Me.ToolStripSeparator16, Me.DeleteOverlapCurveToolStripMenuItem, Me.BatchToolStripMenuItem})
        Me.ToolToolStripMenuItem.Name = "ToolToolStripMenuItem"
        Me.ToolToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ToolToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.ToolToolStripMenuItem.Text = "工具"
        '
        'ToolStripMenuItemExp
        '
        Me.ToolStripMenuItemExp.Name = "ToolStripMenuItemExp"
        Me.ToolStripMenuItemExp.Size = New System.Drawing.Size(278, 22)
        Me.ToolStripMenuItemExp.Text = "内置变量与表达式"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(275, 6)
        '
        'SmoothSplineToolStripMenuItem
        '
        Me.SmoothSplineToolStripMenuItem.Image = CType(resources.GetObject("SmoothSplineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SmoothSplineToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SmoothSplineToolStripMenuItem.Name = "SmoothSplineToolStripMenuItem"
        Me.SmoothSplineToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.SmoothSplineToolStripMenuItem.Text = "曲线桥接合并、样条曲线的光顺和简化"
        '
        'ChangeSplineToCubicToolStripMenuItem
        '
        Me.ChangeSplineToCubicToolStripMenuItem.Name = "ChangeSplineToCubicToolStripMenuItem"
        Me.ChangeSplineToCubicToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ChangeSplineToCubicToolStripMenuItem.Text = "用三次多项式简化样条曲线"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(275, 6)
        '
        'MakeLibToolStripMenuItem
        '
        Me.MakeLibToolStripMenuItem.Image = CType(resources.GetObject("MakeLibToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MakeLibToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.MakeLibToolStripMenuItem.Name = "MakeLibToolStripMenuItem"
        Me.MakeLibToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.MakeLibToolStripMenuItem.Text = "将系统字库转换为自定义字库"
        '
        'CreatFontToolStripMenuItem
        '
        Me.CreatFontToolStripMenuItem.Image = CType(resources.GetObject("CreatFontToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreatFontToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CreatFontToolStripMenuItem.Name = "CreatFontToolStripMenuItem"
        Me.CreatFontToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CreatFontToolStripMenuItem.Text = "创建外部自定义字库"
        '
        'CombFontFileToolStripMenuItem
        '
        Me.CombFontFileToolStripMenuItem.Name = "CombFontFileToolStripMenuItem"
        Me.CombFontFileToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CombFontFileToolStripMenuItem.Text = "合并字库文件"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(275, 6)
        '
        'CreatNormal3DTextToolStripMenuItem
        '
        Me.CreatNormal3DTextToolStripMenuItem.Image = CType(resources.GetObject("CreatNormal3DTextToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreatNormal3DTextToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CreatNormal3DTextToolStripMenuItem.Name = "CreatNormal3DTextToolStripMenuItem"
        Me.CreatNormal3DTextToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CreatNormal3DTextToolStripMenuItem.Text = "创建法向实体文字"
        '
        'ExtrodeToolStripMenuItem
        '
        Me.ExtrodeToolStripMenuItem.Enabled = False
        Me.ExtrodeToolStripMenuItem.Image = My.Resources.Resources.BarCodeHS
        Me.ExtrodeToolStripMenuItem.Name = "ExtrodeToolStripMenuItem"
        Me.ExtrodeToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ExtrodeToolStripMenuItem.Text = "创建垂直拉伸实体文字"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(275, 6)
        '
        'CleanSourcefileToolStripMenuItem
        '
        Me.CleanSourcefileToolStripMenuItem.Name = "CleanSourcefileToolStripMenuItem"
        Me.CleanSourcefileToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CleanSourcefileToolStripMenuItem.Text = "清理源文件"
        '
        'CleanArcTextToolStripMenuItem
        '
        Me.CleanArcTextToolStripMenuItem.Enabled = False
        Me.CleanArcTextToolStripMenuItem.Name = "CleanArcTextToolStripMenuItem"
        Me.CleanArcTextToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CleanArcTextToolStripMenuItem.Text = "清理非参文字"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(275, 6)
        '
        'ArcToLineToolStripMenuItem
        '
        Me.ArcToLineToolStripMenuItem.Image = My.Resources.Resources.反弧化
        Me.ArcToLineToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ArcToLineToolStripMenuItem.Name = "ArcToLineToolStripMenuItem"
        Me.ArcToLineToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ArcToLineToolStripMenuItem.Text = "字体按照平面圆弧展开"
        '
        'OutOffsetLineToolStripMenuItem
        '
        Me.OutOffsetLineToolStripMenuItem.Name = "OutOffsetLineToolStripMenuItem"
        Me.OutOffsetLineToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.OutOffsetLineToolStripMenuItem.Text = "创建包围轮廓线"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(275, 6)
        '
        'TireComputToolStripMenuItem
        '
        Me.TireComputToolStripMenuItem.Name = "TireComputToolStripMenuItem"
        Me.TireComputToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.TireComputToolStripMenuItem.Text = "轮胎直径计算器"
        '
        'ReCreateCircleToolStripMenuItem
        '
        Me.ReCreateCircleToolStripMenuItem.Name = "ReCreateCircleToolStripMenuItem"
        Me.ReCreateCircleToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ReCreateCircleToolStripMenuItem.Text = "重置圆弧参数"
        Me.ReCreateCircleToolStripMenuItem.ToolTipText = "经过变换或者从其他软件导入进来的圆弧，其内部位置参数与实际位置不符，需进行重置"
        '
        'Pt3ToCenToolStripMenuItem
        '
        Me.Pt3ToCenToolStripMenuItem.Name = "Pt3ToCenToolStripMenuItem"
        Me.Pt3ToCenToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.Pt3ToCenToolStripMenuItem.Text = "通过三点求圆心"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(275, 6)
        '
        'CreatNormalVectToolStripMenuItem
        '
        Me.CreatNormalVectToolStripMenuItem.Image = CType(resources.GetObject("CreatNormalVectToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreatNormalVectToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.CreatNormalVectToolStripMenuItem.Name = "CreatNormalVectToolStripMenuItem"
        Me.CreatNormalVectToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CreatNormalVectToolStripMenuItem.Text = "创建法向刀轴以及排气孔实体"
        '
        'ReLocationCurveToolStripMenuItem
        '
        Me.ReLocationCurveToolStripMenuItem.Image = CType(resources.GetObject("ReLocationCurveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReLocationCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ReLocationCurveToolStripMenuItem.Name = "ReLocationCurveToolStripMenuItem"
        Me.ReLocationCurveToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ReLocationCurveToolStripMenuItem.Text = "在曲面法线方位创建曲线副本"
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(275, 6)
        '
        'CheckCurveLoopToolStripMenuItem
        '
        Me.CheckCurveLoopToolStripMenuItem.Image = CType(resources.GetObject("CheckCurveLoopToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckCurveLoopToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CheckCurveLoopToolStripMenuItem.Name = "CheckCurveLoopToolStripMenuItem"
        Me.CheckCurveLoopToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CheckCurveLoopToolStripMenuItem.Text = "检查曲线断点"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(275, 6)
        '
        'InputCombToolStripMenuItem
        '
        Me.InputCombToolStripMenuItem.Image = My.Resources.Resources.List_NumberedHS
        Me.InputCombToolStripMenuItem.Name = "InputCombToolStripMenuItem"
        Me.InputCombToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.InputCombToolStripMenuItem.Text = "创建字符组合(三区)"
        '
        'TransToolStripMenuItem
        '
        Me.TransToolStripMenuItem.Image = My.Resources.Resources.DataContainer_MoveNextHS
        Me.TransToolStripMenuItem.Name = "TransToolStripMenuItem"
        Me.TransToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.TransToolStripMenuItem.Text = "生成最终组合(二区)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(275, 6)
        '
        'DeleteOverlapCurveToolStripMenuItem
        '
        Me.DeleteOverlapCurveToolStripMenuItem.Image = My.Resources.Resources.删除重合曲线
        Me.DeleteOverlapCurveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteOverlapCurveToolStripMenuItem.Name = "DeleteOverlapCurveToolStripMenuItem"
        Me.DeleteOverlapCurveToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.DeleteOverlapCurveToolStripMenuItem.Text = "删除重合曲线"
        '
        'BatchToolStripMenuItem
        '
        Me.BatchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrawToGripToolStripMenuItem})
        Me.BatchToolStripMenuItem.Name = "BatchToolStripMenuItem"
        Me.BatchToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.BatchToolStripMenuItem.Text = "批量处理源文件"
        '
        'DrawToGripToolStripMenuItem
        '
        Me.DrawToGripToolStripMenuItem.Name = "DrawToGripToolStripMenuItem"
        Me.DrawToGripToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.DrawToGripToolStripMenuItem.Text = "批量生成Grip程序"
        '
        'ModelToolStripMenuItem
        '
        Me.ModelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArcTextToolStripMenuItem, Me.ToolStripSeparator26, Me.LinkTextToolStripMenuItem, Me.ToolStripSeparator27, Me.RtfTextToolStripMenuItem, Me.CombinCharToolStripMenuItem})
        Me.ModelToolStripMenuItem.Name = "ModelToolStripMenuItem"
        Me.ModelToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ModelToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.ModelToolStripMenuItem.Text = "模块"
        '
        'ArcTextToolStripMenuItem
        '
        Me.ArcTextToolStripMenuItem.Enabled = False
        Me.ArcTextToolStripMenuItem.Name = "ArcTextToolStripMenuItem"
        Me.ArcTextToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ArcTextToolStripMenuItem.Text = "独立文字"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(143, 6)
        '
        'LinkTextToolStripMenuItem
        '
        Me.LinkTextToolStripMenuItem.Checked = True
        Me.LinkTextToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LinkTextToolStripMenuItem.Name = "LinkTextToolStripMenuItem"
        Me.LinkTextToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LinkTextToolStripMenuItem.Text = "关联文字"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(143, 6)
        '
        'RtfTextToolStripMenuItem
        '
        Me.RtfTextToolStripMenuItem.Enabled = False
        Me.RtfTextToolStripMenuItem.Name = "RtfTextToolStripMenuItem"
        Me.RtfTextToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.RtfTextToolStripMenuItem.Text = "RTF 短文"
        Me.RtfTextToolStripMenuItem.Visible = False
        '
        'CombinCharToolStripMenuItem
        '
        Me.CombinCharToolStripMenuItem.Name = "CombinCharToolStripMenuItem"
        Me.CombinCharToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CombinCharToolStripMenuItem.Text = "花纹节距排列"
        '
        'InquiryToolStripMenuItem
        '
        Me.InquiryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RotateViewToolStripMenuItem, Me.RestoreViewToolStripMenuItem, Me.SpecifyViewToolStripMenuItem, Me.ToolStripSeparator61, Me.SoftLineFontToolStripMenuItem, Me.ShowLineWidthToolStripMenuItem, Me.ToolStripSeparator7, Me.PointInfoToolStripMenuItem, Me.CurveLengthToolStripMenuItem, Me.ToolStripSeparator35, Me.ChkLibToolStripMenuItem, Me.ToolStripSeparator34, Me.UnicodeToolStripMenuItem, Me.ToolStripSeparator12, Me.ViewToolStripMenuItem, Me.ToolStripSeparator13, Me.OkWindowsToolStripMenuItem, Me.UpDown_ToolStripMenuItem, Me.LeftRight_ToolStripMenuItem, Me.ToolStripSeparator30, Me.OpenOldViewToolStripMenuItem, Me.ToolStripSeparator60, Me.SetupSplitterWidthToolStripMenuItem, Me.CloseCurrentToolStripMenuItem})
        Me.InquiryToolStripMenuItem.Name = "InquiryToolStripMenuItem"
        Me.InquiryToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.InquiryToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.InquiryToolStripMenuItem.Text = "查看"
        '
        'RotateViewToolStripMenuItem
        '
        Me.RotateViewToolStripMenuItem.Image = CType(resources.GetObject("RotateViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RotateViewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.RotateViewToolStripMenuItem.Name = "RotateViewToolStripMenuItem"
        Me.RotateViewToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.RotateViewToolStripMenuItem.Text = "当前位置视图"
        '
        'RestoreViewToolStripMenuItem
        '
        Me.RestoreViewToolStripMenuItem.Image = CType(resources.GetObject("RestoreViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RestoreViewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.RestoreViewToolStripMenuItem.Name = "RestoreViewToolStripMenuItem"
        Me.RestoreViewToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.RestoreViewToolStripMenuItem.Text = "零点位置视图"
        '
        'SpecifyViewToolStripMenuItem
        '
        Me.SpecifyViewToolStripMenuItem.Image = CType(resources.GetObject("SpecifyViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpecifyViewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SpecifyViewToolStripMenuItem.Name = "SpecifyViewToolStripMenuItem"
        Me.SpecifyViewToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SpecifyViewToolStripMenuItem.Text = "指定位置视图"
        '
        'ToolStripSeparator61
        '
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(203, 6)
        '
        'SoftLineFontToolStripMenuItem
        '
        Me.SoftLineFontToolStripMenuItem.Name = "SoftLineFontToolStripMenuItem"
        Me.SoftLineFontToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SoftLineFontToolStripMenuItem.Text = "软线型"
        '
        'ShowLineWidthToolStripMenuItem
        '
        Me.ShowLineWidthToolStripMenuItem.Name = "ShowLineWidthToolStripMenuItem"
        Me.ShowLineWidthToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ShowLineWidthToolStripMenuItem.Text = "显示线宽"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(203, 6)
        '
        'PointInfoToolStripMenuItem
        '
        Me.PointInfoToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PointInfoToolStripMenuItem.Image = My.Resources.Resources.InfoPt
        Me.PointInfoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.PointInfoToolStripMenuItem.Name = "PointInfoToolStripMenuItem"
        Me.PointInfoToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.PointInfoToolStripMenuItem.Text = "WCS中点的信息"
        '
        'CurveLengthToolStripMenuItem
        '
        Me.CurveLengthToolStripMenuItem.Name = "CurveLengthToolStripMenuItem"
        Me.CurveLengthToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.CurveLengthToolStripMenuItem.Text = "曲线长度查询"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(203, 6)
        '
        'ChkLibToolStripMenuItem
        '
        Me.ChkLibToolStripMenuItem.Image = My.Resources.Resources.TextboxHS
        Me.ChkLibToolStripMenuItem.Name = "ChkLibToolStripMenuItem"
        Me.ChkLibToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ChkLibToolStripMenuItem.Text = "查看自定义字库"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(203, 6)
        '
        'UnicodeToolStripMenuItem
        '
        Me.UnicodeToolStripMenuItem.Name = "UnicodeToolStripMenuItem"
        Me.UnicodeToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.UnicodeToolStripMenuItem.Text = "显示全部Unicode字符"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(203, 6)
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LargeToolStripMenuItem, Me.RealToolStripMenuItem, Me.SmallToolStripMenuItem})
        Me.ViewToolStripMenuItem.Image = CType(resources.GetObject("ViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ViewToolStripMenuItem.Text = "视图缩放"
        '
        'LargeToolStripMenuItem
        '
        Me.LargeToolStripMenuItem.Image = My.Resources.Resources.ZoomInHS
        Me.LargeToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.LargeToolStripMenuItem.Name = "LargeToolStripMenuItem"
        Me.LargeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.LargeToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.LargeToolStripMenuItem.Text = "放大 +"
        '
        'RealToolStripMenuItem
        '
        Me.RealToolStripMenuItem.Image = My.Resources.Resources.ZoomHS
        Me.RealToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.RealToolStripMenuItem.Name = "RealToolStripMenuItem"
        Me.RealToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D0), System.Windows.Forms.Keys)
        Me.RealToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.RealToolStripMenuItem.Text = "原始大小"
        '
        'SmallToolStripMenuItem
        '
        Me.SmallToolStripMenuItem.Image = My.Resources.Resources.ZoomOutHS
        Me.SmallToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SmallToolStripMenuItem.Name = "SmallToolStripMenuItem"
        Me.SmallToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.SmallToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SmallToolStripMenuItem.Text = "缩小　-"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(203, 6)
        '
        'OkWindowsToolStripMenuItem
        '
        Me.OkWindowsToolStripMenuItem.Image = CType(resources.GetObject("OkWindowsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OkWindowsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.OkWindowsToolStripMenuItem.Name = "OkWindowsToolStripMenuItem"
        Me.OkWindowsToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.OkWindowsToolStripMenuItem.Text = "恢复最佳窗口"
        '
        'UpDown_ToolStripMenuItem
        '
        Me.UpDown_ToolStripMenuItem.Image = CType(resources.GetObject("UpDown_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpDown_ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpDown_ToolStripMenuItem.Name = "UpDown_ToolStripMenuItem"
        Me.UpDown_ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.UpDown_ToolStripMenuItem.Text = "关闭/打开底部视图区"
        '
        'LeftRight_ToolStripMenuItem
        '
        Me.LeftRight_ToolStripMenuItem.Image = CType(resources.GetObject("LeftRight_ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LeftRight_ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.LeftRight_ToolStripMenuItem.Name = "LeftRight_ToolStripMenuItem"
        Me.LeftRight_ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.LeftRight_ToolStripMenuItem.Text = "关闭/打开右侧视图区"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(203, 6)
        '
        'OpenOldViewToolStripMenuItem
        '
        Me.OpenOldViewToolStripMenuItem.Name = "OpenOldViewToolStripMenuItem"
        Me.OpenOldViewToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.OpenOldViewToolStripMenuItem.Text = "显示旧的周向定位界面"
        '
        'ToolStripSeparator60
        '
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(203, 6)
        '
        'SetupSplitterWidthToolStripMenuItem
        '
        Me.SetupSplitterWidthToolStripMenuItem.Image = CType(resources.GetObject("SetupSplitterWidthToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetupSplitterWidthToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SetupSplitterWidthToolStripMenuItem.Name = "SetupSplitterWidthToolStripMenuItem"
        Me.SetupSplitterWidthToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SetupSplitterWidthToolStripMenuItem.Text = "设置输入区分割条的宽度"
        '
        'CloseCurrentToolStripMenuItem
        '
        Me.CloseCurrentToolStripMenuItem.Image = CType(resources.GetObject("CloseCurrentToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseCurrentToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CloseCurrentToolStripMenuItem.Name = "CloseCurrentToolStripMenuItem"
        Me.CloseCurrentToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.CloseCurrentToolStripMenuItem.Text = "关闭当前输入区"
        '
        'CAMToolStripMenuItem
        '
        Me.CAMToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToCAMToolStripMenuItem, Me.CreatOperToolStripMenuItem, Me.MillBlockCavityToolStripMenuItem, Me.MillHzkToolStripMenuItem, Me.ListToolStripMenuItem, Me.ToolStripSeparator62, Me.CreateCutterToolStripMenuItem})
        Me.CAMToolStripMenuItem.Name = "CAMToolStripMenuItem"
        Me.CAMToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CAMToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.CAMToolStripMenuItem.Text = "加工"
        '
        'ToCAMToolStripMenuItem
        '
        Me.ToCAMToolStripMenuItem.Name = "ToCAMToolStripMenuItem"
        Me.ToCAMToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ToCAMToolStripMenuItem.Text = "进入加工模块"
        '
        'CreatOperToolStripMenuItem
        '
        Me.CreatOperToolStripMenuItem.Image = My.Resources.Resources.CreatNXOperation1
        Me.CreatOperToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CreatOperToolStripMenuItem.Name = "CreatOperToolStripMenuItem"
        Me.CreatOperToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CreatOperToolStripMenuItem.Text = "创建NX刻字操作"
        '
        'MillBlockCavityToolStripMenuItem
        '
        Me.MillBlockCavityToolStripMenuItem.Image = CType(resources.GetObject("MillBlockCavityToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MillBlockCavityToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.MillBlockCavityToolStripMenuItem.Name = "MillBlockCavityToolStripMenuItem"
        Me.MillBlockCavityToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.MillBlockCavityToolStripMenuItem.Text = "创建活字槽铣操作"
        '
        'MillHzkToolStripMenuItem
        '
        Me.MillHzkToolStripMenuItem.Image = CType(resources.GetObject("MillHzkToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MillHzkToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.MillHzkToolStripMenuItem.Name = "MillHzkToolStripMenuItem"
        Me.MillHzkToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.MillHzkToolStripMenuItem.Text = "创建铣活字块操作"
        '
        'ListToolStripMenuItem
        '
        Me.ListToolStripMenuItem.Image = My.Resources.Resources.TableHS
        Me.ListToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ListToolStripMenuItem.Name = "ListToolStripMenuItem"
        Me.ListToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ListToolStripMenuItem.Text = "创建NC程序单"
        '
        'ToolStripSeparator62
        '
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(167, 6)
        '
        'CreateCutterToolStripMenuItem
        '
        Me.CreateCutterToolStripMenuItem.Image = CType(resources.GetObject("CreateCutterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateCutterToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CreateCutterToolStripMenuItem.Name = "CreateCutterToolStripMenuItem"
        Me.CreateCutterToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CreateCutterToolStripMenuItem.Text = "创建刀具"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubHelpToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripSeparator46, Me.RegToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.HelpToolStripMenuItem.Text = "帮助"
        '
        'SubHelpToolStripMenuItem
        '
        Me.SubHelpToolStripMenuItem.Image = My.Resources.Resources.Help
        Me.SubHelpToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SubHelpToolStripMenuItem.Name = "SubHelpToolStripMenuItem"
        Me.SubHelpToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.SubHelpToolStripMenuItem.Text = "使用说明"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.AboutToolStripMenuItem.Text = "关于本程序"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(131, 6)
        '
        'RegToolStripMenuItem
        '
        Me.RegToolStripMenuItem.Name = "RegToolStripMenuItem"
        Me.RegToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.RegToolStripMenuItem.Text = "注册"
        '
        'PartToolStripMenuItem
        '
        Me.PartToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.PartToolStripMenuItem.AutoToolTip = True
        Me.PartToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.PartToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.PartToolStripMenuItem.MergeIndex = 0
        Me.PartToolStripMenuItem.Name = "PartToolStripMenuItem"
        Me.PartToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PartToolStripMenuItem.ShowShortcutKeys = False
        Me.PartToolStripMenuItem.Size = New System.Drawing.Size(97, 20)
        Me.PartToolStripMenuItem.Text = "当前输入区：00"
        Me.PartToolStripMenuItem.ToolTipText = "显示当前输入区信息/感谢支持"
        '
        'LeftRightToolStripMenuItem
        '
        Me.LeftRightToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LeftRightToolStripMenuItem.AutoToolTip = True
        Me.LeftRightToolStripMenuItem.Image = CType(resources.GetObject("LeftRightToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LeftRightToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.LeftRightToolStripMenuItem.Name = "LeftRightToolStripMenuItem"
        Me.LeftRightToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.LeftRightToolStripMenuItem.Size = New System.Drawing.Size(20, 20)
        Me.LeftRightToolStripMenuItem.ToolTipText = "打开或关闭右侧窗口"
        '
        'UpDownToolStripMenuItem
        '
        Me.UpDownToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UpDownToolStripMenuItem.AutoToolTip = True
        Me.UpDownToolStripMenuItem.Image = CType(resources.GetObject("UpDownToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpDownToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.UpDownToolStripMenuItem.Name = "UpDownToolStripMenuItem"
        Me.UpDownToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.UpDownToolStripMenuItem.Size = New System.Drawing.Size(20, 20)
        Me.UpDownToolStripMenuItem.ToolTipText = "打开或关闭底部窗口"
        '
        'UpdFirstToolStripMenuItem
        '
        Me.UpdFirstToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.UpdFirstToolStripMenuItem.AutoToolTip = True
        Me.UpdFirstToolStripMenuItem.Image = CType(resources.GetObject("UpdFirstToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UpdFirstToolStripMenuItem.Name = "UpdFirstToolStripMenuItem"
        Me.UpdFirstToolStripMenuItem.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UpdFirstToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdFirstToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.UpdFirstToolStripMenuItem.ToolTipText = "打开或关闭创建文字的CAM信息关联功能。 打开后，字符曲线与CAM操作之间具有关联关系。"
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ToolStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearToolStripButton, Me.LargeToolStripButton, Me.CancelToolStripButton, Me.SmallToolStripButton, Me.ToolStripSeparator17, Me.ToolAxisToolStripButton, Me.EditCurveToolStripButton, Me.RelocationToolStripButton, Me.SmplyToolStripButton, Me.JoinTanToolStripButton, Me.JoinToolStripButton, Me.ToolStripSeparator37, Me.ToolStripButtonFillCurve, Me.VentHoleToolStripButton, Me.VentLineToolStripButton, Me.ScalecCharToolStripButton, Me.UnWrapCurveToolStripButton, Me.SeparateArcTextToolStripButton, Me.SeparateLineCharToolStripButton, Me.CreateSolidTextToolStripButton, Me.ToolStripSeparator36, Me.InsideParamTextToolStripButton, Me.ToolStripSeparator58, Me.CreateNXOperToolStripButton, Me.MillDalbezoToolStripButton, Me.MillHzkToolStripButton, Me.ToolStripSeparator32, Me.DeleteShortCurveToolStripButton, Me.DeleteOverlapCurveToolStripButton, Me.ToolStripButton2, Me.DeleteToolStripButton, Me.CloseToolStripButton, Me.ExpandToolStripButton, Me.RotateViewToolStripButton, Me.RestoreViewToolStripButton, Me.ToolStripSeparator44, Me.GroupCurveToAcadToolStripButton, Me.PinDownToolStripButton, Me.PinUpToolStripButton, Me.ResizeWindowToolStripButton, Me.DrawToAcadToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(2, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip.Size = New System.Drawing.Size(942, 25)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 2
        '
        'ClearToolStripButton
        '
        Me.ClearToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ClearToolStripButton.Image = My.Resources.Resources.NewDocumentHS
        Me.ClearToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.ClearToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ClearToolStripButton.Name = "ClearToolStripButton"
        Me.ClearToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.ClearToolStripButton.Text = "新建工作空间"
        '
        'LargeToolStripButton
        '
        Me.LargeToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.LargeToolStripButton.Image = My.Resources.Resources.ZoomInHS
        Me.LargeToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.LargeToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.LargeToolStripButton.Name = "LargeToolStripButton"
        Me.LargeToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.LargeToolStripButton.Text = "放大"
        Me.LargeToolStripButton.ToolTipText = "放大"
        '
        'CancelToolStripButton
        '
        Me.CancelToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CancelToolStripButton.Image = My.Resources.Resources.ZoomHS
        Me.CancelToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.CancelToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.CancelToolStripButton.Name = "CancelToolStripButton"
        Me.CancelToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.CancelToolStripButton.Text = "原始大小"
        Me.CancelToolStripButton.ToolTipText = "原始大小"
        '
        'SmallToolStripButton
        '
        Me.SmallToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SmallToolStripButton.Image = My.Resources.Resources.ZoomOutHS
        Me.SmallToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SmallToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SmallToolStripButton.Name = "SmallToolStripButton"
        Me.SmallToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.SmallToolStripButton.Text = "缩小"
        Me.SmallToolStripButton.ToolTipText = "缩小"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolAxisToolStripButton
        '
        Me.ToolAxisToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAxisToolStripButton.Image = CType(resources.GetObject("ToolAxisToolStripButton.Image"), System.Drawing.Image)
        Me.ToolAxisToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolAxisToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ToolAxisToolStripButton.Name = "ToolAxisToolStripButton"
        Me.ToolAxisToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.ToolAxisToolStripButton.ToolTipText = "创建法向刀轴以及排气孔实体"
        '
        'EditCurveToolStripButton
        '
        Me.EditCurveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EditCurveToolStripButton.Image = CType(resources.GetObject("EditCurveToolStripButton.Image"), System.Drawing.Image)
        Me.EditCurveToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.EditCurveToolStripButton.Name = "EditCurveToolStripButton"
        Me.EditCurveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.EditCurveToolStripButton.ToolTipText = "曲线桥接合并、样条曲线的光顺和简化"
        '
        'RelocationToolStripButton
        '
        Me.RelocationToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RelocationToolStripButton.Image = CType(resources.GetObject("RelocationToolStripButton.Image"), System.Drawing.Image)
        Me.RelocationToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.RelocationToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.RelocationToolStripButton.Name = "RelocationToolStripButton"
        Me.RelocationToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.RelocationToolStripButton.ToolTipText = "指定一点，根据该点在曲面上的投影点以及法向矢量，将选择的曲线，复制到新的位置。"
        '
        'SmplyToolStripButton
        '
        Me.SmplyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SmplyToolStripButton.Image = My.Resources.Resources.简化曲线
        Me.SmplyToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SmplyToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.SmplyToolStripButton.Name = "SmplyToolStripButton"
        Me.SmplyToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.SmplyToolStripButton.Text = "分解曲线"
        '
        'JoinTanToolStripButton
        '
        Me.JoinTanToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.JoinTanToolStripButton.Image = CType(resources.GetObject("JoinTanToolStripButton.Image"), System.Drawing.Image)
        Me.JoinTanToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.JoinTanToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.JoinTanToolStripButton.Name = "JoinTanToolStripButton"
        Me.JoinTanToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.JoinTanToolStripButton.Text = "合并相切曲线"
        '
        'JoinToolStripButton
        '
        Me.JoinToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.JoinToolStripButton.Image = CType(resources.GetObject("JoinToolStripButton.Image"), System.Drawing.Image)
        Me.JoinToolStripButton.ImageTransparentColor = System.Drawing.Color.White
        Me.JoinToolStripButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.JoinToolStripButton.Name = "JoinToolStripButton"
        Me.JoinToolStripButton.Size = New System.Drawing.Size(23, 21)
        Me.JoinToolStripButton.Text = "合并曲线"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonFillCurve
        '
        Me.ToolStripButtonFillCurve.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonFillCurve.Image = My.Resources.Resources.剖面线
        Me.ToolStripButtonFillCurve.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripButtonFillCurve.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ToolStripButtonFillCurve.Name = "ToolStripButtonFillCurve"
    End Sub

End Class
