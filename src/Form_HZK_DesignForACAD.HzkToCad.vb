' Lets the user pick an Hzk block's outer arc in NX, derives that block's data into a DataGridView
' row, and writes all grid rows as a drawn table into ZWCAD or AutoCAD before passing the data to
' ExportHzkData. BtnSelectTopArc_Click fills or refreshes one row keyed by the name attribute
' stored on the arc, and clears LocalHzkDataHasBeenOutPut. The two exporters set that flag True
' only after ExportHzkData returns. BtnAcad_Click picks the exporter from
' Comput.ExportToZWCAD_AutoCAD; each exporter calls Comput's start routine, checks the matching
' start flag, then reads the grid by fixed cell indices. Both share one layout, where every ten
' grid rows get a fresh copy of a template drawing placed 317 units further down. Option Compare
' Text makes plain string comparisons in this file case-insensitive.
Option Compare Text

Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

#Region "全局/局部变量"

#End Region

#Region "选择外圈圆弧，计算活字块数据，保存到表格，并直接在窗体中实时显示"
    ''' <summary>
    ''' Picks one curve in NX and checks that it carries the Hzk centre/radius attribute. It then
    ''' gathers the side faces stored in the curve's group, computes the block's coordinate system
    ''' and two points, and appends or refreshes the grid row named by the curve's DranoTix_HzkName
    ''' attribute. The Finally block restores the form on every way out of the Try, including each
    ''' Exit Sub inside it.
    ''' </summary>
    Private Sub BtnSelectTopArc_Click(sender As Object, e As EventArgs) Handles BtnSelectTopArc.Click

        '这个子程序进入时，假定变量 LoclHzkTopArcSelected = False

        Dim theCsys(2) As Double
        Dim RightPt(2) As Double
        Dim LeftPt(2) As Double
        Dim i As Integer

        ' Passed as -1 to HasUserAttribute, then reused as the grid row index, which comes either
        ' from FindNameInArray or from Rows.Add.
        Dim AttributeIndex As Integer = -1
        Dim DialogPrompt As String = "选择活字块外圈圆弧"
        Dim Dialogtitle As String = "选择活字块外圈圆弧"
        Dim IncludeFeatures As Boolean = False

        Dim HzkArc As NXOpen.TaggedObject = Nothing
        ' The first mask entry admits line objects and the second admits one circle subtype, so
        ' the pick offers only those curve kinds.
        Dim mask_arc(1) As NXOpen.Selection.MaskTriple

        Try
            ' The form is disabled and hidden while the NX selection runs; the Finally block below
            ' shows and enables it again whatever path leaves the Try.
            Me.Enabled = False
            Me.Visible = False

            mask_arc(0).Type = UFConstants.UF_line_type
            mask_arc(0).Subtype = 0
            mask_arc(0).SolidBodySubtype = 0

            mask_arc(1).Type = UFConstants.UF_circle_type
            mask_arc(1).Subtype = 2
            mask_arc(1).SolidBodySubtype = 0

            ' Any response other than ObjectSelected, such as a cancel, exits with the grid and
            ' all form state unchanged.
            If gate.SelectSingleObj(Dialogtitle, DialogPrompt, IncludeFeatures, mask_arc, HzkArc) <> NXOpen.Selection.Response.ObjectSelected Then
                Me.Visible = True
                Me.Enabled = True
                Exit Sub
            End If

            Dim theHzkTopArc As NXOpen.Curve
            ' The picked object is fetched again by its tag and cast to Curve; NX lines and arcs
            ' both derive from Curve, so either kind the mask lets through survives the cast.
            theHzkTopArc = CType(NXOpen.Utilities.NXObjectManager.Get(HzkArc.Tag), NXOpen.Curve)


            ' Only curves carrying the string attribute named by
            ' Module_CreatCurve.AttribHzkCenterRadius are accepted. Any other curve gets an error
            ' box, and the method leaves before any state is touched.
            If theHzkTopArc.HasUserAttribute(Module_CreatCurve.AttribHzkCenterRadius, NXOpen.NXObject.AttributeType.String, AttributeIndex) = False Then
                MsgBox("所选择的圆弧必须是活字块的外圈圆弧，而且是本软件V1.51.29版之后的版本所创建的。可以将活字块重新生成后再试", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Me.Visible = True
                Me.Enabled = True
                Exit Sub
            End If

            ' Set only after the attribute check passes; nothing in this method sets it back to
            ' False.
            LoclHzkTopArcSelected = True


            Dim tgtgroup As NXOpen.Tag = NXOpen.Tag.Null
            ' tgtgroup starts as Tag.Null and stays so for an ungrouped arc; in that case
            ' LocalTireSideFace and LocalTireFaceIndex keep whatever an earlier pick stored.
            gate.ufSess.Group.AskGroupOfTag(HzkArc.Tag, tgtgroup) '返回所选择的对象所属的组标记.

            If tgtgroup <> NXOpen.Tag.Null Then '获得T形螺孔侧面的标记和编号
                Dim theGroup As NXOpen.Group = CType(NXOpen.Utilities.NXObjectManager.Get(tgtgroup), NXOpen.Group)
                Dim Tmp_TireSideFace_Obj_Attribute() As NXOpen.Tag = Nothing
                Dim Tmp_GetTireFaceIndex As Integer = -1
                Module_CreatCurve.GetNowTireFaceAttribStringToGroup(theGroup, Tmp_TireSideFace_Obj_Attribute, Tmp_GetTireFaceIndex) '获得已有的T形螺孔侧面名称
                ' The returned value is the last valid index into the tag array, so -1 means no
                ' faces. With 2, ReDim discards the old array and three faces are fetched into
                ' LocalTireSideFace(0) through (2).
                If Tmp_GetTireFaceIndex >= 0 Then
                    LocalTireFaceIndex = Tmp_GetTireFaceIndex
                    ReDim LocalTireSideFace(LocalTireFaceIndex)
                    For i = 0 To LocalTireFaceIndex
                        LocalTireSideFace(i) = CType(NXOpen.Utilities.NXObjectManager.Get(Tmp_TireSideFace_Obj_Attribute(i)), NXOpen.Face) '获得带T形槽的面
                    Next
                End If
            End If


            ' Val reads the leading number of the text and yields 0 for empty or non-numeric
            ' input, so a blank box sets the depth to 0 rather than throwing; "5mm" gives 5.
            Comput.HzkBottomMinSinkDepth = Val(TextBoxDalbezo_G_Value.Text)

            ' The normal vector comes from the main form's X, Y and Z boxes, also read through
            ' Val, so any blank component becomes 0.
            Dim FSnormal(2) As Double
            FSnormal(0) = Val(gate.TheMainForm.TextBox_X.Text)
            FSnormal(1) = Val(gate.TheMainForm.TextBox_Y.Text)
            FSnormal(2) = Val(gate.TheMainForm.TextBox_Z.Text)


            ' The three arrays passed here are the same ones later handed to OutPutDataForDataView
            ' for the grid row.
            ComputHzkThreePoints(theHzkTopArc, FSnormal, theCsys, RightPt, LeftPt)


            '查看此块的名称是否已经存在于DataGridView中了
            Dim theHzkName As String
            ' The grid row is keyed by this name attribute, not by the curve's tag, so two arcs
            ' that share a name map to the same row.
            theHzkName = theHzkTopArc.GetUserAttribute("DranoTix_HzkName", NXOpen.NXObject.AttributeType.String, -1).StringValue
            If theHzkName = "" Then
                MsgBox("本活字块还没有命名！请命名后再查询", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误提示")
                Me.Visible = True
                Me.Enabled = True
                Exit Sub
            End If

            ' When the name is found, AttributeIndex holds the matching row, and the user must
            ' confirm before that row is overwritten; answering No leaves it as it was. A new name
            ' gets a row from Rows.Add, which returns the new index. SetValueToCells prepares that
            ' row before OutPutDataForDataView writes the data into it.
            If FindNameInArray(theHzkName, AttributeIndex) = False Then '如果不存在，说明是新的活字块，需要追加一行到DataGridView中
                AttributeIndex = DataGridView.Rows.Add
                SetValueToCells(AttributeIndex)
                OutPutDataForDataView(theHzkTopArc, AttributeIndex, theCsys, RightPt, LeftPt)
            Else '已经存在的活字块
                If MsgBox("活字块" & theHzkName & "已经查询完毕，要刷新吗？", MsgBoxStyle.YesNo, "该活块已查询完成") = MsgBoxResult.Yes Then
                    OutPutDataForDataView(theHzkTopArc, AttributeIndex, theCsys, RightPt, LeftPt)
                End If
            End If

            ' Cleared after every pick that gets this far, even when the user declined the
            ' refresh, so the grid counts as not yet exported.
            LocalHzkDataHasBeenOutPut = False

        Catch ex As Exception
            ' ex.ToString shows the exception type, message and stack trace, not just the message.
            MsgBox(ex.ToString)
        Finally
            Me.Visible = True
            Me.Enabled = True
        End Try

    End Sub
#End Region

#Region "ButtonDelete  删除选定的行"
    ''' <summary>
    ''' Removes only SelectedRows(0), even when several rows are selected; with nothing selected it
    ''' prompts and returns.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs)
        Try
            If DataGridView.SelectedRows.Count = 0 Then
                MsgBox("请首先选中要删除的行！")
                Exit Sub
            End If
            DataGridView.Rows.Remove(DataGridView.SelectedRows(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "向中望Cad中输出活字块"
    ''' <summary>
    ''' Lays out every grid row as a table in the ZWCAD model space, then exports the data. It exits
    ''' with a message when ZWCAD is not started or the grid has no data rows.
    ''' </summary>
    Private Sub Hzk_To_ZWcad()
        Dim theHzkCsys(2) As Double
        ' The start routine must run first; its outcome is read only through Comput.ZWCADStart_ID,
        ' and the document and model space used below also come from Comput.
        Comput.ZWcadStart()
        If Comput.ZWCADStart_ID = False Then
            MsgBox("中望CAD没有打开！", MsgBoxStyle.OkOnly, "错误提示")
            Exit Sub '中望CAD不存在，中断宏
        End If
        Dim theTemplateFileName As String
        Dim theTextString As String
        Dim theFontHeight As Double
        Dim theFontScale As Double
        Dim i As Integer
        Dim MaxRowindex As Integer
        Dim theStringVal As Double

        Dim HangJu As Double
        Dim LieJu As Double
        Dim Hang As Integer
        Dim Lie As Integer
        Dim KS As Double
        Dim LieXu As Integer
        Dim GeShu As Integer
        Dim HangXu As Double
        Dim CsysVector() As Double
        Dim FontBolder As Boolean
        Dim FontItalic As Boolean
        Dim FontCharSet As Integer
        Dim FontPitchAndFamily As Integer

        Dim HzkTextStyle As ZWCAD.ZcadTextStyle
        Dim HzkStyleNameIsExist As Boolean

        MaxRowindex = -1 '先置初始值
        Try
            ' The grid's last row is treated as the new-row placeholder, so RowCount - 2 is the
            ' index of the last data row. One data row gives RowCount 2 and index 0, while a grid
            ' holding only the placeholder gives -1 and ends the export.
            MaxRowindex = DataGridView.RowCount - 2
        Catch ex As Exception
            MaxRowindex = -1
        End Try
        If MaxRowindex = -1 Then '活字块不存在
            MsgBox("活字块参数不存在！请拾取要输出的活字块外圈圆弧曲线", MsgBoxStyle.OkOnly, "错误提示")
            Exit Sub
        End If

        ReDim CsysVector(2)


        FontBolder = False
        FontItalic = False
        FontCharSet = 0
        FontPitchAndFamily = 0
        '检查内部字体是否存在
        HzkStyleNameIsExist = False
        For i = 0 To Comput.ZWCADDoc.TextStyles.Count - 1
            ' CompareMethod.Binary makes this match case-sensitive despite Option Compare Text, so
            ' a style named "standardhzk" does not count and a new StandardHzk style is added.
            If StrComp(Comput.ZWCADDoc.TextStyles.Item(i).Name, "StandardHzk", CompareMethod.Binary) = 0 Then
                HzkStyleNameIsExist = True
                Exit For
            End If
        Next
        ' The style is made active only when it is created here; if StandardHzk already exists,
        ' the document's active style is left unchanged. SetFont takes the form's own font name
        ' with no bold, no italic, and charset and pitch values of 0.
        If HzkStyleNameIsExist = False Then '添加名为StandardHzk的字体
            HzkTextStyle = Comput.ZWCADDoc.TextStyles.Add("StandardHzk")
            HzkTextStyle.SetFont(Me.Font.Name, FontBolder, FontItalic, FontCharSet, FontPitchAndFamily)
            Comput.ZWCADDoc.ActiveTextStyle = HzkTextStyle
        End If

        '插入基点赋值
        CsysVector(0) = Val(Me.TextBoxInsertPtX.Text)
        ' The table origin comes from the insert-point boxes through Val, so blank boxes put it at
        ' 0. Z is always 0, so the whole table lies in the XY plane.
        CsysVector(1) = Val(Me.TextBoxInsertPtY.Text)
        CsysVector(2) = 0.0

        ' This is the same last-row index as MaxRowindex, and the loop below runs from row 0 up to
        ' and including it.
        LieXu = DataGridView.RowCount - 2

        Try
            '字号赋值
            Me.Enabled = False
            ' Disabling the form sits inside this Try, so the Finally re-enables it even when a
            ' CAD call throws. HangJu is a fixed 1.5 margin added to every column x.
            HangJu = 1.5
            theHzkCsys(2) = 0.0

            Try
                ' Non-numeric text makes CDbl throw, and any value at or below 0.2 is rejected;
                ' both fall back to 2.5. So "0.1" or "abc" gives 2.5, while "3" stays 3.
                theFontHeight = CDbl(TextBoxFontHeight.Text)  '字号
                If theFontHeight <= 0.2 Then
                    theFontHeight = 2.5
                End If
            Catch ex As Exception
                theFontHeight = 2.5
            End Try

            Try
                ' The width factor follows the same rule: non-numeric text, or any value at or
                ' below 0.1, becomes 1.0.
                theFontScale = CDbl(TextBoxFontScale.Text) '字宽
                If theFontScale <= 0.1 Then
                    theFontScale = 1.0
                End If
            Catch ex As Exception
                theFontScale = 1.0
            End Try

            ' Hang counts rows on the current sheet, and 0 means a new sheet is due. Lie counts
            ' rows toward the ten-row limit, GeShu counts finished sheets, and HangXu is the
            ' downward shift of the current sheet, 317 per sheet. KS stays 0 throughout.
            Hang = 0
            LieJu = 450.0
            KS = 0.0
            HangXu = 0
            GeShu = 0
            Lie = 0
            For i = 0 To LieXu
                ' At the start of each sheet, the template drawing is inserted at the base point
                ' shifted down by HangXu, exploded into loose entities, and the block reference
                ' deleted, leaving only the exploded copy. A fixed credit line at height 1 then
                ' goes 376 right and 276 below that sheet origin, and the view is zoomed to
                ' extents.
                If Hang = 0 Then
                    theTemplateFileName = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\HzkBlank.dwg"
                    theHzkCsys(0) = 0.0 + CsysVector(0)
                    theHzkCsys(1) = -HangXu + CsysVector(1)
                    theHzkCsys(2) = 0.0
                    With Comput.MoSpace_ZW.InsertBlock(theHzkCsys, theTemplateFileName, 1.0, 1.0, 1.0, 0.0)
                        .Explode()
                        .Delete() '删除插入的Block
                    End With
                    '添加不变的文字
                    theTextString = "模板设计：王小明"
                    theHzkCsys(0) = 376.0 + CsysVector(0)
                    theHzkCsys(1) = -HangXu - 276.0 + CsysVector(1)
                    Call Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, 1)
                    Comput.ZWCADApp.ZoomExtents()
                End If
                Hang = Hang + 1
                ' Row y is worked out once per row. With base Y 0 on the first sheet, row 1 lands
                ' at -9 + 2 = -7 and row 10 at -90 + 2 = -88. On the second sheet, where HangXu is
                ' 317, row 1 lands at -9 + 2 - 317 = -324. Every text in the row reuses this y.
                theHzkCsys(1) = -9 * Hang - KS + 2.0 - HangXu + CsysVector(1)
                LieJu = 0.0

                ' Cells 5, 20, 24 and 16 go to the right-hand columns at x 259, 275, 287 and 303
                ' from the base. PadLeft right-aligns short values in the given width and never
                ' cuts longer ones. A cell whose Value is Nothing makes ToString throw, which
                ' lands in the Catch below.
                theTextString = DataGridView.Rows(i).Cells(5).Value.ToString.PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 259.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(20).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 275.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(24).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 287.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(16).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 303.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                ' After the tenth row of a sheet, HangXu moves to the next sheet and Hang returns
                ' to 0, so the template is inserted on the next pass. The rest of this row's texts
                ' still use the y already computed, so they stay on the current sheet.
                Lie = Lie + 1
                If Lie >= 10 Then
                    GeShu = GeShu + 1
                    HangXu = 317 * GeShu
                    Lie = 0
                    Hang = 0
                End If

                ' Two derived columns are computed: cell 9 minus cell 11, and cell 10 minus cell
                ' 11, both read with Val so non-numeric text counts as 0. For cell 9 = 12.34 and
                ' cell 11 = 2.1, the first is 10.24, which is printed below as 10.2.
                theStringVal = Val(DataGridView.Rows(i).Cells(9).Value.ToString) - Val(DataGridView.Rows(i).Cells(11).Value.ToString)
                Dim theStringVal1 As Double = Val(DataGridView.Rows(i).Cells(10).Value.ToString) - Val(DataGridView.Rows(i).Cells(11).Value.ToString)

                '第2栏
                theTextString = DataGridView.Rows(i).Cells(0).Value.ToString()
                ' The left-hand columns start at the base x plus the margin. LieJu is fixed at 0,
                ' so the constant offsets alone place each column.
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale


                theTextString = DataGridView.Rows(i).Cells(1).Value.ToString().PadLeft(8)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 49.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(3).Value.ToString().PadLeft(8)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 69.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale


                theTextString = DataGridView.Rows(i).Cells(4).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 89.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale


                theTextString = DataGridView.Rows(i).Cells(6).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 105.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(7).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 126.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(8).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 142.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(9).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 158.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(10).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 174.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(11).Value.ToString().PadLeft(5)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 189.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(12).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 204.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                ' Math.Round with one digit uses round-half-to-even by default, so 10.25 prints as
                ' 10.2 and 10.75 as 10.8; PadLeft(4) then right-aligns the result.
                theTextString = Math.Round(theStringVal, 1).ToString().PadLeft(4) '计算得出
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 220.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = Math.Round(theStringVal1, 1).ToString().PadLeft(4) '计算得出
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 232.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(14).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 244.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(24).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 287.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(13).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 303.0
                Comput.MoSpace_ZW.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

            Next i


            ' The flag is cleared before the export and set only after ExportHzkData returns, so
            ' an exception inside the export leaves it False. ExportHzkData receives an empty
            ' name, and whatever name it leaves in that variable is shown in the message.
            LocalHzkDataHasBeenOutPut = False
            Dim theExportFileName As String
            theExportFileName = ""
            Call ExportHzkData(theExportFileName)
            LocalHzkDataHasBeenOutPut = True
            ' The temporary message appears only when Comput.ShowTempMessageBoolean is on and no
            ' display thread has been started; And evaluates both sides.
            If Comput.ShowTempMessageBoolean = True And Module_TransScaleCurve.ThreadShowHasBeenStartID = False Then '释放显示
                gate.ShowTempMessage("已成功向中望CAD输出活字块图，活字块数据同时输出到： " & theExportFileName)
                Me.Focus()
            End If
        Catch ex As Exception
            ' Any exception from the style setup onward, from the layout or from the export is
            ' reported as ZWCAD having closed, and it clears ZWCADStart_ID.
            Comput.ZWCADStart_ID = False
            MsgBox("中望CAD已经关闭，请重新开始！" & vbCrLf & vbCrLf & ex.ToString)
        Finally
            ' Runs on every path out of the Try, including after the Catch has shown its message.
            Me.Enabled = True
        End Try
    End Sub
#End Region

#Region "向AUTOCAD中输出活字块"
    ''' <summary>
    ''' Uses the same table layout, sheet breaks and export as Hzk_To_ZWcad, but sends them to
    ''' AutoCAD through Comput.AcadStart, AcadDoc, MoSpace and AcadApp; only those objects and the
    ''' message texts differ.
    ''' </summary>
    Private Sub Hzk_To_Acad()
        Dim theHzkCsys(2) As Double
        Comput.AcadStart()
        If Comput.AcadStart_ID = False Then
            MsgBox("AutoCAD没有打开！", MsgBoxStyle.OkOnly, "错误提示")
            Exit Sub
        End If

        Dim theTemplateFileName As String
        Dim theTextString As String
        Dim theFontHeight As Double
        Dim theFontScale As Double
        Dim i As Integer
        Dim MaxRowindex As Integer
        Dim theStringVal As Double

        Dim HangJu As Double
        Dim LieJu As Double
        Dim Hang As Integer
        Dim Lie As Integer
        Dim KS As Double
        Dim LieXu As Integer
        Dim GeShu As Integer
        Dim HangXu As Double
        Dim CsysVector() As Double
        Dim FontBolder As Boolean
        Dim FontItalic As Boolean
        Dim FontCharSet As Integer
        Dim FontPitchAndFamily As Integer

        Dim HzkTextStyle As AutoCAD.AcadTextStyle
        Dim HzkStyleNameIsExist As Boolean

        MaxRowindex = -1 '先置初始值
        Try
            ' The grid's last row is taken as the placeholder here too, so only the placeholder
            ' row gives -1 and stops the export before AutoCAD is touched.
            MaxRowindex = DataGridView.RowCount - 2
        Catch ex As Exception
            MaxRowindex = -1
        End Try
        If MaxRowindex = -1 Then '活字块不存在
            MsgBox("活字块参数不存在！请拾取要输出的活字块外圈圆弧曲线", MsgBoxStyle.OkOnly, "错误提示")
            Exit Sub
        End If


        ReDim CsysVector(2)

        FontBolder = False
        FontItalic = False
        FontCharSet = 0
        FontPitchAndFamily = 0
        '检查内部字体是否存在
        HzkStyleNameIsExist = False
        For i = 0 To Comput.AcadDoc.TextStyles.Count - 1
            ' A binary, case-sensitive match, as in the ZWCAD path; only a newly added StandardHzk
            ' style becomes the active style.
            If StrComp(Comput.AcadDoc.TextStyles.Item(i).Name, "StandardHzk", CompareMethod.Binary) = 0 Then
                HzkStyleNameIsExist = True
                Exit For
            End If
        Next
        If HzkStyleNameIsExist = False Then '添加名为StandardHzk的字体
            HzkTextStyle = Comput.AcadDoc.TextStyles.Add("StandardHzk")
            HzkTextStyle.SetFont(Me.Font.Name, FontBolder, FontItalic, FontCharSet, FontPitchAndFamily)
            Comput.AcadDoc.ActiveTextStyle = HzkTextStyle
        End If

        '插入基点赋值
        CsysVector(0) = Val(Me.TextBoxInsertPtX.Text)
        CsysVector(1) = Val(Me.TextBoxInsertPtY.Text)
        CsysVector(2) = 0.0

        LieXu = DataGridView.RowCount - 2

        Try
            '字号赋值
            Me.Enabled = False
            HangJu = 1.5
            theHzkCsys(2) = 0.0
            Try
                theFontHeight = CDbl(TextBoxFontHeight.Text)  '字号
                If theFontHeight <= 0.2 Then
                    theFontHeight = 2.5
                End If
            Catch ex As Exception
                theFontHeight = 2.5
            End Try

            Try
                theFontScale = CDbl(TextBoxFontScale.Text) '字宽
                If theFontScale <= 0.1 Then
                    theFontScale = 1.0
                End If
            Catch ex As Exception
                theFontScale = 1.0
            End Try

            Hang = 0
            LieJu = 450.0
            KS = 0.0
            HangXu = 0
            GeShu = 0
            Lie = 0
            ' Rows fill sheets ten at a time. The eleventh row triggers a second template copy at
            ' Y minus 317, and the twenty-first row a third copy at Y minus 634.
            For i = 0 To LieXu
                If Hang = 0 Then
                    theTemplateFileName = gate.The_UGII_BASE_DIR_Path & "\GALROTEC_Soft\ArcText\HzkBlank.dwg"
                    theHzkCsys(0) = 0.0 + CsysVector(0)
                    theHzkCsys(1) = -HangXu + CsysVector(1)
                    theHzkCsys(2) = 0.0
                    With Comput.MoSpace.InsertBlock(theHzkCsys, theTemplateFileName, 1.0, 1.0, 1.0, 0.0)
                        .Explode()
                        .Delete() '删除插入的Block
                    End With
                    '添加不变的文字
                    theTextString = "模板设计：王小明"
                    theHzkCsys(0) = 376.0 + CsysVector(0)
                    theHzkCsys(1) = -HangXu - 276.0 + CsysVector(1)
                    Call Comput.MoSpace.AddText(theTextString, theHzkCsys, 1)
                    Comput.AcadApp.ZoomExtents()
                End If
                Hang = Hang + 1
                theHzkCsys(1) = -9 * Hang - KS + 2.0 - HangXu + CsysVector(1)
                LieJu = 0.0

                theTextString = DataGridView.Rows(i).Cells(5).Value.ToString.PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 259.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(20).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 275.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(24).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 287.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(16).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 303.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                Lie = Lie + 1
                ' The sheet break takes effect from the next row; the rest of this row's texts
                ' keep the y computed above.
                If Lie >= 10 Then
                    GeShu = GeShu + 1
                    HangXu = 317 * GeShu
                    Lie = 0
                    Hang = 0
                End If

                theStringVal = Val(DataGridView.Rows(i).Cells(9).Value.ToString) - Val(DataGridView.Rows(i).Cells(11).Value.ToString)
                Dim theStringVal1 As Double = Val(DataGridView.Rows(i).Cells(10).Value.ToString) - Val(DataGridView.Rows(i).Cells(11).Value.ToString)

                '第2栏
                theTextString = DataGridView.Rows(i).Cells(0).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale


                theTextString = DataGridView.Rows(i).Cells(1).Value.ToString().PadLeft(8)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 49.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(3).Value.ToString().PadLeft(8)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 69.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale


                theTextString = DataGridView.Rows(i).Cells(4).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 89.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale


                theTextString = DataGridView.Rows(i).Cells(6).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 105.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(7).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 126.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(8).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 142.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(9).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 158.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(10).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 174.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(11).Value.ToString().PadLeft(5)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 189.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(12).Value.ToString().PadLeft(6)
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 204.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = Math.Round(theStringVal, 1).ToString().PadLeft(4) '计算得出
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 220.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = Math.Round(theStringVal1, 1).ToString().PadLeft(4) '计算得出
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 232.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(14).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 244.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(24).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 287.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

                theTextString = DataGridView.Rows(i).Cells(13).Value.ToString()
                theHzkCsys(0) = CsysVector(0) + HangJu + LieJu + 303.0
                Comput.MoSpace.AddText(theTextString, theHzkCsys, theFontHeight).ScaleFactor = theFontScale

            Next i

            LocalHzkDataHasBeenOutPut = False
            Dim theExportFileName As String
            theExportFileName = ""
            ' As in the ZWCAD path, LocalHzkDataHasBeenOutPut becomes True only when ExportHzkData
            ' returns without throwing.
            Call ExportHzkData(theExportFileName)
            LocalHzkDataHasBeenOutPut = True
            If Comput.ShowTempMessageBoolean = True And Module_TransScaleCurve.ThreadShowHasBeenStartID = False Then '释放显示
                gate.ShowTempMessage("已成功向AutoCAD输出活字块图，活字块数据同时输出到： " & theExportFileName)
                Me.Focus()
            End If
        Catch ex As Exception
            ' A failure clears only AcadStart_ID; the ZWCAD start flag is left as it was.
            Comput.AcadStart_ID = False
            MsgBox("AutoCAD已经关闭，请重新开始！" & vbCrLf & vbCrLf & ex.ToString)
        Finally
            Me.Enabled = True
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' A value of 0 in Comput.ExportToZWCAD_AutoCAD routes to ZWCAD and 1 to AutoCAD; any other
    ''' value makes the button do nothing.
    ''' </summary>
    Private Sub BtnAcad_Click(sender As Object, e As EventArgs) Handles BtnAcadHzk.Click
        Select Case Comput.ExportToZWCAD_AutoCAD
            Case 0
                Call Hzk_To_ZWcad()
            Case 1
                Call Hzk_To_Acad()
        End Select
    End Sub

End Class
