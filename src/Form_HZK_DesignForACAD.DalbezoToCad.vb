' Exports the rows of the form's DataGridView as a ruled parameter table into AutoCAD or ZWCAD,
' and provides the row add and delete handlers and an Excel starter. The button handler picks the
' target CAD from ExportToZWCAD_AutoCAD. Each exporter runs in the same order: check that its CAD
' session is up, check that the grid has rows, make sure the "StandardHzk" text style exists, and
' read the insert point and font settings from the text boxes. It then drops in the blank template
' drawing, rules the column and row lines, and writes one text per column for each row.
' ExcelStartWork attaches to a running Excel or starts one, then fills the shared ExcelAppWork,
' ExcelBookWork and ExcelSheetWork fields and sets ExcelStart_ID_Work.
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.Excel

Imports NXOpen
Imports NXOpen.UF


Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

    '输出到CAD的活字槽
    Private Sub Dalbezo_To_Acad()

        ' Draws the block parameter table into AutoCAD model space. The template goes in at the
        ' point typed in the form, and below it one 7-unit-high row is ruled and labelled per
        ' exported grid row. Dalbezo_To_ZWcad draws the same table, so any change to the geometry
        ' belongs in both.
        Dim Pt(2) As Double
        Dim Str_T As String
        Dim FontSizeTemp As Double, FontScale As Double
        Dim RowCount As Integer
        Dim i As Integer

        ' Each text starts 0.5 to the right of its column's left line and 1.0 above its row's
        ' bottom line. For a row line at y = -19 in the first column, the text goes at (0.5, -18)
        ' relative to the insert point.
        Dim gap_x As Double = 0.5, gap_y As Double = 1.0

        Dim ifExist As Boolean
        Dim AcadTextStytle As AutoCAD.AcadTextStyle

        Dim PointFrom(2) As Double, PointTo(2) As Double, PointTemp(2) As Double

        Dim FontHeight As Integer, FontWidth As Integer
        Dim Font_bold As Boolean, Font_Strikethrough As Boolean

        Dim B_Name As String  '块的名字

        '***********************************************

        AcadStart()
        '判断AutoCAD软件是否已经进入工作
        If (AcadStart_ID = False) Then
            MsgBox("AutoCAD没有打开！", 0 + 0, "错误提示")
            Exit Sub
        End If
        '***********************************************

        '判断表格中有没有活字块参数
        Try
            ' RowCount is the index of the last grid row drawn, so the loop below covers every
            ' grid row except the last one. For example, a grid with 5 rows gives RowCount = 3,
            ' and rows 0 to 3 are drawn.
            RowCount = DataGridView.RowCount - 2
        Catch ex As Exception
            RowCount = -1
        End Try

        ' Only the value -1 stops here, which happens when the grid holds exactly one row.
        If RowCount = -1 Then
            MsgBox("活字块参数不存在！请拾取要输出的活字块外圈圆弧曲线", 0 + 0, "错误提示")
            Exit Sub
        End If

        '***********************************************

        '定义文字的格式
        Font_bold = False
        Font_Strikethrough = False
        FontHeight = 0
        FontWidth = 0
        ifExist = False
        ' Scans the drawing's text styles by name so that a style is added only when none called
        ' StandardHzk exists yet.
        For i = 0 To AcadDoc.TextStyles.Count - 1
            If StrComp(AcadDoc.TextStyles.Item(i).Name, "StandardHzk") = 0 Then
                ifExist = True
                Exit For
            End If
        Next i
        ' Only a newly added style is made active; if StandardHzk already exists, the drawing's
        ' active text style is left unchanged.
        If ifExist = False Then
            AcadTextStytle = AcadDoc.TextStyles.Add("StandardHzk")
            ' The typeface comes from the form's own Font; the remaining arguments are passed as
            ' False and 0.
            AcadTextStytle.SetFont(Font.Name, Font_bold, Font_Strikethrough, FontHeight, FontWidth)
            AcadDoc.ActiveTextStyle = AcadTextStytle
        End If

        '***********************************************
        '***********************************************
        '输出曲线到AutoCAD

        RowCount = DataGridView.RowCount - 2
        ' Every CAD call below sits inside this Try, so a failure at any point goes to the single
        ' Catch at the end and leaves the entities drawn so far in the drawing.
        Try

            ' Blocks user input on the form while entities are being added; the Finally clause
            ' turns the form back on whether drawing succeeds or fails.
            Enabled = False

            ' Val reads only a leading number and yields 0 for text with none. For example,
            ' "12abc" gives 12 and "" gives 0, so a bad entry places the table at the origin. Z is
            ' always 0.
            PointTemp(0) = Val(TextBoxInsertPtX.Text) : PointTemp(1) = Val(TextBoxInsertPtY.Text) : PointTemp(2) = 0.0
            Pt(2) = 0.0

            Try
                ' Assigning text to a Double converts it implicitly. Non-numeric text throws and
                ' lands in the Catch, which uses 2.5. Values of 0.2 or less are also replaced, so
                ' "0.1" becomes 2.5 while "3.5" is kept.
                FontSizeTemp = TextBoxFontHeight.Text
                If FontSizeTemp <= 0.2 Then
                    FontSizeTemp = 2.5
                    Exit Try
                End If

            Catch ex As Exception
                FontSizeTemp = 2.5
            End Try

            Try
                ' Same pattern as the height: unreadable text or any value of 0.1 or less becomes
                ' a width factor of 1.0.
                FontScale = TextBoxFontScale.Text
                If FontScale <= 0.1 Then
                    FontScale = 1.0
                End If

            Catch ex As Exception
                FontScale = 1.0
            End Try

            ' The template path is built from The_UGII_BASE_DIR_Path. If the file is missing,
            ' InsertBlock throws and control passes to the outer Catch.
            B_Name = The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\DalbezoBlank.dwg"
            ' The template goes in at the insert point with scale 1 and rotation 0. Explode adds
            ' its pieces as separate entities but leaves the block reference in place, so Delete
            ' removes the reference and only the loose pieces remain.
            With MoSpace.InsertBlock(PointTemp, B_Name, 1, 1, 1, 0)
                .Explode()
                .Delete()
            End With

            '画竖线
            PointFrom(1) = -12.0 + PointTemp(1)
            PointFrom(2) = 0.0
            PointTo(1) = -12.0 + PointTemp(1) - 7 * (RowCount + 1)
            PointTo(2) = 0.0

            ' Seventeen vertical lines at offsets 0, 54, 70, 86, 100, 116, 131, 146, 158, 174,
            ' 190, 206, 220, 234, 248, 262 and 274 make sixteen columns. Each offset except 274
            ' must equal the matching text offset in the loop.
            PointFrom(0) = PointTemp(0) : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 54.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 70.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 86.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 100.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 116.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000


            PointFrom(0) = PointTemp(0) + 131.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 146.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 158.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 174.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 190.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 206.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 220.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 234.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 248.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
            PointFrom(0) = PointTemp(0) + 262.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000

            PointFrom(0) = PointTemp(0) + 274.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000


            ' Fixes the x extent shared by every row line in the loop, so each horizontal line
            ' spans the full table width from 0 to 274.
            PointFrom(0) = PointTemp(0) : PointTo(0) = PointFrom(0) + 274.0


            '画横线并标注
            For i = 0 To RowCount
                ' Row i's bottom line sits at y - 19 - 7i. The last one, with i = RowCount, falls
                ' at y - 12 - 7(RowCount + 1), exactly where the vertical lines end. With RowCount
                ' = 2, lines go at -19, -26 and -33.
                PointFrom(1) = -7 * i - 19 + PointTemp(1) : Pt(1) = gap_y + PointFrom(1) : PointTo(1) = PointFrom(1)
                CType(MoSpace.AddLine(PointFrom, PointTo), AutoCAD.AcadLine).Lineweight = AutoCAD.ACAD_LWEIGHT.acLnWt000
                ' Every cell read in this loop must hold a value, because ToString on an empty
                ' cell throws and sends control to the outer Catch partway through the table.
                Str_T = DataGridView.Rows(i).Cells(0).Value.ToString()
                ' The first column takes grid cell 0 unpadded. The remaining columns, left to
                ' right, take cells 1, 3, 4, 14, 9, 10, 11, 12, 24, 6, 21, 22, 25, 29 and 23.
                Pt(0) = gap_x + PointFrom(0)
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                ' PadLeft adds leading spaces up to the given length and leaves longer strings
                ' alone. For example, "12.5" becomes "   12.5" with width 7, while "1234567.8" is
                ' unchanged.
                Str_T = DataGridView.Rows(i).Cells(1).Value.ToString.PadLeft(7)
                Pt(0) = gap_x + PointFrom(0) + 54
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(3).Value.ToString.PadLeft(7)
                Pt(0) = gap_x + PointFrom(0) + 70
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(4).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 86
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                ' This column and the first are the only ones written without padding.
                Str_T = DataGridView.Rows(i).Cells(14).Value.ToString
                Pt(0) = gap_x + PointFrom(0) + 100
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(9).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 116
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(10).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 131
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(11).Value.ToString.PadLeft(5)
                Pt(0) = gap_x + PointFrom(0) + 146
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(12).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 158
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(24).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 174
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(6).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 190
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(21).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 206
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(22).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 220
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(25).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 234
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(29).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 248
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                ' The last column is padded only to 4 characters, since it is the narrowest at 12
                ' units wide.
                Str_T = DataGridView.Rows(i).Cells(23).Value.ToString.PadLeft(4)
                Pt(0) = gap_x + PointFrom(0) + 262
                With MoSpace.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

            Next i

            ' The status popup shows only when temporary messages are enabled and
            ' ThreadShowHasBeenStartID is False. Focus then returns to the form.
            If (ShowTempMessageBoolean = True) And (ThreadShowHasBeenStartID = False) Then
                ShowTempMessage("已成功向AutoCAD输出活字槽图！")
                Me.Focus()
            End If

        Catch ex As Exception
            ' Any exception during drawing is reported as the CAD session having closed. The
            ' connection flag is cleared and the full exception text is shown.
            AcadStart_ID = False
            MsgBox("AutoCAD已经关闭，请重新开始！" & vbNewLine & vbNewLine & ex.ToString)
        Finally
            ' Runs after both success and the Catch, so the form never stays disabled; the early
            ' Exit Sub paths above never disabled it.
            Enabled = True
        End Try


    End Sub


    '输出到中望CAD的活字槽
    Private Sub Dalbezo_To_ZWcad()

        ' Draws the same table as Dalbezo_To_Acad, through ZWCAD's COM objects. Offsets, row pitch,
        ' cell indexes and padding must stay identical to that method.
        Dim Pt(2) As Double
        Dim Str_T As String
        Dim FontSizeTemp As Double, FontScale As Double
        Dim RowCount As Integer
        Dim i As Integer

        ' Same text offsets as the AutoCAD export, so the two outputs line up identically.
        Dim gap_x As Double = 0.5, gap_y As Double = 1.0

        Dim ifExist As Boolean
        Dim AcadTextStytle As ZWCAD.ZcadTextStyle

        Dim PointFrom(2) As Double, PointTo(2) As Double, PointTemp(2) As Double

        Dim FontHeight As Integer, FontWidth As Integer
        Dim Font_bold As Boolean, Font_Strikethrough As Boolean

        Dim B_Name As String  '块的名字


        '***********************************************

        ZWcadStart()
        '判断ZWCAD软件是否已经进入工作
        If (ZWCADStart_ID = False) Then
            MsgBox("中望CAD没有打开！", 0 + 0, "错误提示")
            Exit Sub
        End If
        '***********************************************

        '判断表格中有没有活字块参数
        Try
            ' Same row-count rule as the AutoCAD export: one grid row stops the export, and
            ' otherwise every row except the last is drawn.
            RowCount = DataGridView.RowCount - 2
        Catch ex As Exception
            RowCount = -1
        End Try

        If RowCount = -1 Then
            MsgBox("活字块参数不存在！请拾取要输出的活字块外圈圆弧曲线", 0 + 0, "错误提示")
            Exit Sub
        End If

        '***********************************************

        '定义文字的格式
        Font_bold = False
        Font_Strikethrough = False
        FontHeight = 0
        FontWidth = 0
        ifExist = False
        ' Looks for StandardHzk in the ZWCAD document's text styles. As in the AutoCAD path, only
        ' a newly added style becomes active.
        For i = 0 To ZWCADDoc.TextStyles.Count - 1
            If StrComp(ZWCADDoc.TextStyles.Item(i).Name, "StandardHzk") = 0 Then
                ifExist = True
                Exit For
            End If
        Next i
        If ifExist = False Then
            AcadTextStytle = ZWCADDoc.TextStyles.Add("StandardHzk")
            AcadTextStytle.SetFont(Font.Name, Font_bold, Font_Strikethrough, FontHeight, FontWidth)
            ZWCADDoc.ActiveTextStyle = AcadTextStytle
        End If

        '***********************************************
        '***********************************************
        '输出曲线到中望CAD

        RowCount = DataGridView.RowCount - 2
        Try

            Enabled = False

            ' Insert point, font height and width factor are parsed with the same defaults and
            ' thresholds as in Dalbezo_To_Acad.
            PointTemp(0) = Val(TextBoxInsertPtX.Text) : PointTemp(1) = Val(TextBoxInsertPtY.Text) : PointTemp(2) = 0.0
            Pt(2) = 0.0

            Try
                FontSizeTemp = TextBoxFontHeight.Text
                If FontSizeTemp <= 0.2 Then
                    FontSizeTemp = 2.5
                    Exit Try
                End If

            Catch ex As Exception
                FontSizeTemp = 2.5
            End Try

            Try
                FontScale = TextBoxFontScale.Text
                If FontScale <= 0.1 Then
                    FontScale = 1.0
                End If

            Catch ex As Exception
                FontScale = 1.0
            End Try


            B_Name = The_UGII_BASE_DIR_Path + "\GALROTEC_Soft\ArcText\DalbezoBlank.dwg"
            ' Explodes the template into separate entities and deletes the leftover block
            ' reference, as in the AutoCAD path.
            With MoSpace_ZW.InsertBlock(PointTemp, B_Name, 1, 1, 1, 0)
                .Explode()
                .Delete()
            End With

            '画竖线
            PointFrom(1) = -12.0 + PointTemp(1)
            PointFrom(2) = 0.0
            ' The vertical extent uses the same formula, so the bottom row line meets the lower
            ' ends of these lines.
            PointTo(1) = -12.0 + PointTemp(1) - 7 * (RowCount + 1)
            PointTo(2) = 0.0

            ' These column offsets must match the text offsets in the loop below, and the ones in
            ' Dalbezo_To_Acad.
            PointFrom(0) = PointTemp(0) : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 54.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 70.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 86.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 100.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 116.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000


            PointFrom(0) = PointTemp(0) + 131.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 146.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 158.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 174.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 190.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 206.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 220.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 234.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 248.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
            PointFrom(0) = PointTemp(0) + 262.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) + 274.0 : PointTo(0) = PointFrom(0)
            CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000

            PointFrom(0) = PointTemp(0) : PointTo(0) = PointFrom(0) + 274.0

            '画横线并标注
            For i = 0 To RowCount
                ' Row y positions and the 1-unit text lift match the AutoCAD loop.
                PointFrom(1) = -7 * i - 19 + PointTemp(1) : Pt(1) = gap_y + PointFrom(1) : PointTo(1) = PointFrom(1)
                CType(MoSpace_ZW.AddLine(PointFrom, PointTo), ZWCAD.ZcadLine).Lineweight = ZWCAD.ZCAD_LWEIGHT.zcLnWt000
                ' The cell-to-column mapping and padding widths below must match the AutoCAD loop
                ' column for column.
                Str_T = DataGridView.Rows(i).Cells(0).Value.ToString()
                Pt(0) = gap_x + PointFrom(0)
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With
                Str_T = DataGridView.Rows(i).Cells(1).Value.ToString.PadLeft(7)
                Pt(0) = gap_x + PointFrom(0) + 54
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(3).Value.ToString.PadLeft(7)
                Pt(0) = gap_x + PointFrom(0) + 70
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(4).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 86
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(14).Value.ToString
                Pt(0) = gap_x + PointFrom(0) + 100
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(9).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 116
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(10).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 131
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(11).Value.ToString.PadLeft(5)
                Pt(0) = gap_x + PointFrom(0) + 146
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(12).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 158
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(24).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 174
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(6).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 190
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(21).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 206
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(22).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 220
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(25).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 234
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(29).Value.ToString.PadLeft(6)
                Pt(0) = gap_x + PointFrom(0) + 248
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

                Str_T = DataGridView.Rows(i).Cells(23).Value.ToString.PadLeft(4)
                Pt(0) = gap_x + PointFrom(0) + 262
                With MoSpace_ZW.AddText(Str_T, Pt, FontSizeTemp)
                    .ScaleFactor = FontScale
                End With

            Next i


            If (ShowTempMessageBoolean = True) And (ThreadShowHasBeenStartID = False) Then
                ShowTempMessage("已成功向中望CAD输出活字槽图！")
                Me.Focus()
            End If

        Catch ex As Exception
            ' Clears the ZWCAD connection flag, not the AutoCAD one, so only this session is
            ' treated as closed.
            ZWCADStart_ID = False
            MsgBox("中望CAD已经关闭，请重新开始！" & vbNewLine & vbNewLine & ex.ToString)
        Finally
            Enabled = True
        End Try


    End Sub


    Private Sub BtnAcadDalbezo_Click(sender As System.Object, e As System.EventArgs) Handles BtnAcadDalbezo.Click

        ' A value of 0 sends the table to ZWCAD and 1 sends it to AutoCAD; any other value does
        ' nothing.
        Select Case ExportToZWCAD_AutoCAD
            Case 0
                Dalbezo_To_ZWcad()
            Case 1
                Dalbezo_To_Acad()
        End Select

    End Sub

    Private Sub Label_Create_Click(sender As System.Object, e As System.EventArgs) Handles Label_Create.Click
        ' Marks the row that is current before the add with "New" in its header. This needs a
        ' current row, because CurrentRow is Nothing when the grid has none.
        DataGridView.CurrentRow.HeaderCell.Value = "New"
        ' Rows.Add returns the index of the appended row, which is then filled by SetValueToCells.
        Dim index = DataGridView.Rows.Add()
        SetValueToCells(index)
        ' Selects the row after the one just added, so a row must exist at index + 1 or an
        ' ArgumentOutOfRangeException is thrown.
        DataGridView.Rows(index + 1).Selected = True
    End Sub

    Private Sub Label_Delete_Click(sender As System.Object, e As System.EventArgs) Handles Label_Delete.Click
        Try
            ' Deletion works only on whole-row selection; a selected cell without its row selected
            ' does not count here.
            If DataGridView.SelectedRows.Count = 0 Then
                MsgBox("请首先选中要删除的行！")
                Exit Sub
            End If
            ' Only the first entry of SelectedRows is removed, even when several rows are
            ' selected. Any error from Remove is shown by the Catch below.
            DataGridView.Rows.Remove(DataGridView.SelectedRows(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub ExcelStartWork()
        Try
            ' GetObject with an empty path attaches to an Excel instance that is already running
            ' and throws when there is none.
            ExcelAppWork = GetObject(, "Excel.Application")
        Catch ex As Exception
            MsgBox("Microsoft Excel还没有打开，必须立即打开。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "必须打开Microsoft Excel软件")
            Try
                ' Starts a new Excel instance when none was running. If that also fails, the flag
                ' is set False and the shared fields are left as they were.
                ExcelAppWork = New Microsoft.Office.Interop.Excel.Application
            Catch ex1 As Exception
                MsgBox(ex1.Message, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical, "")
                ExcelStart_ID_Work = False
                Exit Sub
            End Try
        End Try

        ' This point is reached whether Excel was attached or newly started, and the flag is set
        ' True.
        ExcelStart_ID_Work = True
        ExcelAppWork.Visible = True
        ' Each call adds a fresh workbook, even to an attached Excel, and keeps its first
        ' worksheet in the shared ExcelSheetWork field.
        ExcelBookWork = ExcelAppWork.Workbooks.Add
        ExcelSheetWork = ExcelBookWork.Worksheets(1)
    End Sub


End Class
