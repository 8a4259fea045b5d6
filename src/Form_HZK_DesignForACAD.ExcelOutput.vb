' Builds a report on an Excel worksheet from the form's DataGridView and a picture file, and
' handles a few form events. The layout is fixed. Rows 1 to 10 hold a title block in columns A to
' D, beside a merged picture area that starts at column E. Rows 11 and 12 carry the names and
' remarks of the selected output items, and grid data starts at row 13. LabelExcel_Click goes
' through Click_To_Excel, which calls ExcelStartWork and draws only when ExcelStart_ID_Work is
' set. The picture area's width-to-height ratio comes back ByRef and is shown on a label. The
' splitter handler uses a shared flag to ignore the event raised by its own resize.
Option Strict Off
Option Explicit On
Imports NXOpen

Imports Microsoft.VisualBasic
Imports System
Imports System.Math

Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Drawing.Printing


Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel


Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws on ExcelSheetWork in a set order: header rows, data rows, padding rows, title block,
    ''' picture and then borders. Later steps read sizes produced by earlier ones, so the order
    ''' matters. The ratio of the picture area before fitting is returned through
    ''' ThisExcelAreaWidth_Height_Scale.
    ''' </summary>
    Public Sub DrawToMicrosoftExcel(ThisTitle As String, ThisPictureFile As String, ByRef ThisExcelAreaWidth_Height_Scale As Double)
        Dim i As Integer
        ' Row 10 is the last row of the title block. Every later row number is an offset from it:
        ' headers go in rows 11 and 12, and data starts at row 13.
        Dim End_Row_Draw As Integer = 10
        Dim Start_Row_Draw As Integer

        Dim Row_Temp As Integer
        Dim Table_Columm_Temp As Integer

        Dim TitleLine As Double
        Dim SubTitleLine As Double
        Dim SubTitleLine_with As Double
        Dim CellMargin As Double
        Dim DataLine As Double
        Dim Data_Draw_Rows_Index As Integer
        Dim Data_Line_Punch_Draw As Integer

        Dim TempXlocation As Double
        Dim TempYlocation As Double
        Dim TempAreaWidth As Double
        Dim TempAreaHeight As Double

        Dim TempPictureWidth As Integer
        Dim TempPictureHeight As Integer

        Dim Temp_set_Width As Double
        Dim Temp_set_Height As Double
        Dim Temp_Hight_XY As Double
        Dim Temp_Width_XY As Double

        Dim TempDateTimeYear As String
        Dim TempDateTimeMonth As String
        Dim TempDateTimeDay As String
        Dim TempDateTimeHour As String
        Dim TempDateTimeMinute As String
        Dim TempDateTimeSecond As String

        ' 获得单元格高度
        TitleLine = Val(ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells(End_Row_Draw, 1)).RowHeight)

        ' Every height scales from TitleLine, which is read before any row is resized. Sub-title
        ' and data rows use 1.5 times it, the title row 1.8 times and the margin 0.25 times. For
        ' example, 15 pt gives 22.5, 27 and 3.75.
        SubTitleLine = 1.5 * TitleLine
        SubTitleLine_with = 1.5 * TitleLine
        DataLine = 1.8 * TitleLine


        CellMargin = 0.25 * TitleLine

        ' ************************数据行从 Start_Row_Draw 行开始 Start_Column_Draw 列开始************************

        '   按行填充数据表内容，列不预留数据缓冲列，全部填写，因为后边有数据行数量不足16行时填画参考线的需求。
        '   因此把各列写入1行作为标题行。末尾都不任何预留填写空行。
        Start_Row_Draw = DataGridView.RowCount - 2
        ' Start_Row_Draw is the last grid index written, so RowCount - 1 rows are exported and the
        ' grid's final row is left out. Only items with ItemOutID set get a column, packed from A
        ' in array order. After this loop the counter holds the table width that every later range
        ' uses.
        Table_Columm_Temp = 0
        For i = 0 To 30
            If TheHzkOutToExcelItemStruct(i).ItemOutID = True Then
                Table_Columm_Temp = Table_Columm_Temp + 1                                                                                        ' 开始写字段行，写第一行总标题，后续不更新
                ExcelSheetWork.Cells(End_Row_Draw + 1, Table_Columm_Temp) = TheHzkOutToExcelItemStruct(i).ItemName
                ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, Table_Columm_Temp) = TheHzkOutToExcelItemStruct(i).ItemRem
            End If
        Next

        ' 把字段标题行全部中部对齐
        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 1, 1), ExcelSheetWork.Cells(End_Row_Draw + 1, Table_Columm_Temp)).HorizontalAlignment = XlHAlign.xlHAlignCenter
        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 1, 1), ExcelSheetWork.Cells(End_Row_Draw + 1, Table_Columm_Temp)).VerticalAlignment = XlHAlign.xlHAlignCenter
        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 1, 1), ExcelSheetWork.Cells(End_Row_Draw + 1, Table_Columm_Temp)).RowHeight = 1.5 * TitleLine

        ' 把字段解释行全部中部对齐
        ExcelSheetWork.Range(ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, 1), ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, Table_Columm_Temp)).HorizontalAlignment = XlHAlign.xlHAlignCenter
        ExcelSheetWork.Range(ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, 1), ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, Table_Columm_Temp)).VerticalAlignment = XlHAlign.xlHAlignCenter
        ExcelSheetWork.Range(ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, 1), ExcelSheetWork.Cells((End_Row_Draw + 1) + 1, Table_Columm_Temp)).RowHeight = 1.5 * TitleLine


        '  按行按列逐个单元格赋值
        ' 表格整体中部对齐
        ' 表单元默认宽度自适应内容
        ' 各单元行高设置为  基线高 CellLine 的 1.5 倍

        '   列不预留数据缓冲列，全部填写，因为后边有数据行数量不足16行时填画参考线的需求。
        '   因此把各列写入1行作为标题行。末尾都不任何预留填写空行。

        For Row_Temp = 0 To Start_Row_Draw
            ' Grid row r lands on sheet row r + 13, below the two header rows. For example, grid
            ' row 0 goes to row 13.
            Data_Draw_Rows_Index = Row_Temp + (End_Row_Draw + 3)

            ' 设置高度和对齐
            Table_Columm_Temp = 0
            For m = 0 To 30
                If TheHzkOutToExcelItemStruct(m).ItemOutID = True Then
                    Table_Columm_Temp = Table_Columm_Temp + 1
                    ' ItemIndex picks the grid column for each item, so the sheet's column order
                    ' follows the item array, not the grid. Convert.ToString turns a Nothing cell
                    ' value into an empty string.
                    ExcelSheetWork.Cells(Data_Draw_Rows_Index, Table_Columm_Temp) = Convert.ToString(DataGridView.Rows(Row_Temp).Cells(TheHzkOutToExcelItemStruct(m).ItemIndex).Value)
                End If
            Next
            ExcelSheetWork.Range(ExcelSheetWork.Cells(Data_Draw_Rows_Index, 1), ExcelSheetWork.Cells(Data_Draw_Rows_Index, Table_Columm_Temp)).RowHeight = SubTitleLine

        Next

        ' 设置各行各列的高和宽----------------------------------------------------------------
        '   列不预留数据缓冲列，全部填写，因为后边有数据行数量不足16行时填画参考线的需求。
        '   因此把各列写入1行作为标题行。末尾都不任何预留填写空行。

        ExcelSheetWork.Cells.EntireColumn.AutoFit()

        ' 填写绘图区域
        ' 如果数据不足 Data_Line_Punch_Draw 行则用不带字的空行来填充画表格
        Data_Line_Punch_Draw = 16
        ' Columns are auto-fitted before the title text and picture go in, so their widths follow
        ' only the header and data text. Empty rows then get the data height, so the table spans
        ' at least grid indices 0 to 16. For example, RowCount 6 gives Start_Row_Draw 4, data in
        ' rows 13 to 17 and padding in rows 18 to 29.
        If Start_Row_Draw < Data_Line_Punch_Draw Then
            For Row_Temp = Start_Row_Draw + 1 + (End_Row_Draw + 3) To Data_Line_Punch_Draw + (End_Row_Draw + 3)
                ExcelSheetWork.Range(ExcelSheetWork.Cells(Row_Temp, 1), ExcelSheetWork.Cells(Row_Temp, Table_Columm_Temp)).RowHeight = SubTitleLine
            Next
        End If

        ' ************************数据行从 Start_Row_Draw 行开始 Start_Column_Draw 列开始************************

        ' ************************标题行从 最上边体第 1 行开始 左边第1 列开始************************
        ' 同时设置各行的高
        ' 预留1行作为标题行
        ' 预留1行作为信息行
        ' 预留1列作为测量信息行表头列
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells(1, 4)).Merge()
        ' Rows 1 and 2 are merged across A to D. Text written later to column 1 lands in the
        ' top-left cell of the merge, so it shows across the whole block.
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells(1, Table_Columm_Temp)).RowHeight = DataLine
        ExcelSheetWork.Range(ExcelSheetWork.Cells(2, 1), ExcelSheetWork.Cells(2, 4)).Merge()
        ExcelSheetWork.Range(ExcelSheetWork.Cells(2, 1), ExcelSheetWork.Cells(2, Table_Columm_Temp)).RowHeight = SubTitleLine_with

        ' Rows 3 to 10 merge B to D, so each label in column A gets one wide value cell.
        For Row_Temp = 3 To End_Row_Draw
            ExcelSheetWork.Range(ExcelSheetWork.Cells(Row_Temp, 2), ExcelSheetWork.Cells(Row_Temp, 4)).Merge()
            ExcelSheetWork.Range(ExcelSheetWork.Cells(Row_Temp, 1), ExcelSheetWork.Cells(Row_Temp, Table_Columm_Temp)).RowHeight = SubTitleLine
        Next
        ' ************************标题行从 最上边体第 1 行开始 左边第1 列开始************************

        ' ************************图区域从 最上边体第 1 行开始 右边第5 列开始************************
        ' 绘表合并 开始 [多行]
        ' 第1行开始
        ' 右边第5列开始
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 5), ExcelSheetWork.Cells(End_Row_Draw, Table_Columm_Temp)).Merge()

        ' The picture box starts at the top-left of E1, inset by CellMargin. Its size is the
        ' merged E1 area minus a margin on each side. These values are read after AutoFit and
        ' after the row heights above are set, so moving those steps changes the box.
        TempYlocation = Val(ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 5), ExcelSheetWork.Cells(2, 5)).Top) + CellMargin
        TempXlocation = (Val(ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 5), ExcelSheetWork.Cells(2, 5)).Left)) + CellMargin
        TempAreaWidth = (Val(ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 5), ExcelSheetWork.Cells(End_Row_Draw, Table_Columm_Temp)).Width.ToString)) - (2 * CellMargin)
        TempAreaHeight = (Val(ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 5), ExcelSheetWork.Cells(End_Row_Draw, Table_Columm_Temp)).Height.ToString)) - (2 * CellMargin)

        Dim MyImage As Image
        ' Read through a stream: Mono's image loader takes the path as it stands, backslashes and all.
        MyImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(ThisPictureFile)))
        ' Only the pixel size is needed, so the image is disposed straight after it is read.
        TempPictureWidth = MyImage.Width
        TempPictureHeight = MyImage.Height
        MyImage.Dispose()

        ' These keep the available box, because TempAreaWidth and TempAreaHeight are overwritten
        ' by the fitted size below.
        Temp_set_Width = TempAreaWidth
        Temp_set_Height = TempAreaHeight

        Temp_Width_XY = 0
        Temp_Hight_XY = 0

        ' Excel 绘图区域宽高比
        ThisExcelAreaWidth_Height_Scale = TempAreaWidth / TempAreaHeight

        ' Fits the picture inside the box while keeping its aspect ratio. It tries full height
        ' first and falls back to full width. For example, a 400 by 200 box and a 1000 by 400
        ' picture give width 500, which is too wide. The width becomes 400 and the height 160, so
        ' the vertical offset below is 20 and the horizontal offset is 0.
        TempAreaWidth = TempAreaHeight * TempPictureWidth / TempPictureHeight
        If TempAreaWidth > Temp_set_Width Then
            TempAreaWidth = Temp_set_Width
            TempAreaHeight = TempAreaWidth * TempPictureHeight / TempPictureWidth
        End If

        ' 水平中部对齐
        Temp_Width_XY = 0.5 * (Temp_set_Width - TempAreaWidth)
        ' 垂直中部对齐
        Temp_Hight_XY = 0.5 * (Temp_set_Height - TempAreaHeight)

        ' 微调单元格的起点默认坐标
        TempXlocation = TempXlocation + Temp_Width_XY
        TempYlocation = TempYlocation + Temp_Hight_XY

        ' LinkToFile false and SaveWithDocument true embed the picture in the workbook. It is
        ' placed at the centred position with the fitted size.
        ExcelSheetWork.Shapes.AddPicture(ThisPictureFile, MsoTriState.msoFalse, MsoTriState.msoCTrue, CSng(TempXlocation), CSng(TempYlocation), CSng(TempAreaWidth), CSng(TempAreaHeight))


        ' ************************图区域从 最上边体第 1 行开始 右边第5 列开始************************

        ' ************************画表格边框线************************
        ' 设置所有单元格四面实心黑色细线为默认边框线
        If Start_Row_Draw > Data_Line_Punch_Draw Then Data_Line_Punch_Draw = Start_Row_Draw
        ' When there are more than 16 data rows, Data_Line_Punch_Draw is raised to Start_Row_Draw.
        ' The grid lines therefore reach row Data_Line_Punch_Draw + 13 and cover the data or the
        ' padding, whichever is longer. Indices 1 to 4 rule all four sides of every cell, with 3
        ' used as top and 4 as bottom further down.
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells((Data_Line_Punch_Draw + 3) + End_Row_Draw, Table_Columm_Temp)).Borders(1).LineStyle = XlLineStyle.xlContinuous
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells((Data_Line_Punch_Draw + 3) + End_Row_Draw, Table_Columm_Temp)).Borders(2).LineStyle = XlLineStyle.xlContinuous
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells((Data_Line_Punch_Draw + 3) + End_Row_Draw, Table_Columm_Temp)).Borders(3).LineStyle = XlLineStyle.xlContinuous
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells((Data_Line_Punch_Draw + 3) + End_Row_Draw, Table_Columm_Temp)).Borders(4).LineStyle = XlLineStyle.xlContinuous

        ' The rule between rows 11 and 12 is cleared so the names and remarks read as one header
        ' band. The next two lines then put a double rule above and below that band.
        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 1, 1), ExcelSheetWork.Cells(End_Row_Draw + 1, Table_Columm_Temp)).Borders(4).LineStyle = 0
        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 2, 1), ExcelSheetWork.Cells(End_Row_Draw + 2, Table_Columm_Temp)).Borders(3).LineStyle = 0

        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 2, 1), ExcelSheetWork.Cells(End_Row_Draw + 2, Table_Columm_Temp)).Borders(4).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
        ExcelSheetWork.Range(ExcelSheetWork.Cells(End_Row_Draw + 1, 1), ExcelSheetWork.Cells(End_Row_Draw + 1, Table_Columm_Temp)).Borders(3).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble

        ' A double left edge separates the picture area from the title block, and a double rule
        ' sits under the main title.
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 5), ExcelSheetWork.Cells(End_Row_Draw, Table_Columm_Temp)).Borders(1).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells(1, 4)).Borders(4).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble

        ' 标题行全部中部对齐
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells(End_Row_Draw, Table_Columm_Temp)).HorizontalAlignment = XlHAlign.xlHAlignCenter
        ExcelSheetWork.Range(ExcelSheetWork.Cells(1, 1), ExcelSheetWork.Cells(End_Row_Draw, Table_Columm_Temp)).VerticalAlignment = XlHAlign.xlHAlignCenter
        ' ************************画表格边框线************************


        ' ************************填写标题************************
        ' 第1行大标题内容
        ExcelSheetWork.Cells(1, 1) = ThisTitle

        ' ************************标题行从 最上边体第 2 行开始 左边第1 列开始************************
        ExcelSheetWork.Cells(2, 1) = TheOutToExcelItemHzkCompanyName

        ' -------------------------------------------------------------------- 
        ' **********************第二行及以后各行标题****************************
        ' -------------------------------------------------------------------- 
        ' 第3到第10行 依次写入TheOutToExcelItemSubTitle中的项目标签名字
        ExcelSheetWork.Cells(3, 1) = TheOutToExcelItemSubTitle(0)
        ' Label k goes to row k + 3 in column A, and its value goes into the merged B to D cell
        ' beside it.
        ExcelSheetWork.Cells(3, 2) = TheOutToExcelItemSubAttrib(0)

        ExcelSheetWork.Cells(4, 1) = TheOutToExcelItemSubTitle(1)
        ExcelSheetWork.Cells(4, 2) = TheOutToExcelItemSubAttrib(1)

        ExcelSheetWork.Cells(5, 1) = TheOutToExcelItemSubTitle(2)
        ExcelSheetWork.Cells(5, 2) = TheOutToExcelItemSubAttrib(2)

        ExcelSheetWork.Cells(6, 1) = TheOutToExcelItemSubTitle(3)
        ExcelSheetWork.Cells(6, 2) = TheOutToExcelItemSubAttrib(3)
        ExcelSheetWork.Cells(7, 1) = TheOutToExcelItemSubTitle(4)
        ExcelSheetWork.Cells(7, 2) = TheOutToExcelItemSubAttrib(4)
        ExcelSheetWork.Cells(8, 1) = TheOutToExcelItemSubTitle(5)
        ExcelSheetWork.Cells(8, 2) = TheOutToExcelItemSubAttrib(5)
        ExcelSheetWork.Cells(9, 1) = TheOutToExcelItemSubTitle(6)
        ExcelSheetWork.Cells(9, 2) = TheOutToExcelItemSubAttrib(6)
        ' Row 10 gets label 7, but its value cell holds the timestamp written below instead of
        ' TheOutToExcelItemSubAttrib(7).
        ExcelSheetWork.Cells(10, 1) = TheOutToExcelItemSubTitle(7)

        ' 标题行最后一行填写日期和时间
        ' 标题行从 最上边体第 10 行开始 右边第2 列开始
        Dim ThisNow As DateTime = DateTime.Now
        ' The "00" format pads single digits, so an hour of 7 becomes "07" and the time always
        ' reads as hh:mm:ss.
        TempDateTimeYear = Format(ThisNow.Year, "0000")
        TempDateTimeMonth = Format(ThisNow.Month, "00")
        TempDateTimeDay = Format(ThisNow.Day, "00")
        TempDateTimeHour = Format(ThisNow.Hour, "00")
        TempDateTimeMinute = Format(ThisNow.Minute, "00")
        TempDateTimeSecond = Format(ThisNow.Second, "00")
        ExcelSheetWork.Cells(10, 2) = TempDateTimeYear + "年" + TempDateTimeMonth + "月" + TempDateTimeDay + "日   " + TempDateTimeHour + ":" + TempDateTimeMinute + ":" + TempDateTimeSecond
        ' ************************标题行从 最上边体第 1 行开始 左边第1 列开始************************

        ' ************************填写标题************************

    End Sub

    Private Sub LabelExcel_Click(sender As Object, e As EventArgs) Handles LabelExcel.Click
        ' If Excel fails to start, Click_To_Excel returns before drawing, so w_h_scale stays 0 and
        ' the label shows 0.
        Dim w_h_scale As Double
        ' 设置表格
        Click_To_Excel("数据表", TheOutToExcelItemAllImgeFile, w_h_scale)
        LabelW_H_Scale.Text = "绘图区宽高比 = " + Math.Round(w_h_scale, 4).ToString
    End Sub

    Private Sub Click_To_Excel(ThisTitle As String, ThisPictureFile As String, ByRef ThisWidth_Height_Scale As Double)

        ' The ExcelStart_ID_Work flag is checked right after ExcelStartWork. A failed start shows
        ' a message and skips drawing, which writes through ExcelSheetWork.
        Call ExcelStartWork()
        If ExcelStart_ID_Work = False Then
            MsgBox("Microsoft Excel启动失败，请确认是否正确安装...")
            Exit Sub
        End If

        Call DrawToMicrosoftExcel(ThisTitle, ThisPictureFile, ThisWidth_Height_Scale)

    End Sub

    Private Sub BtnSelectBottomFace_Click(sender As Object, e As EventArgs) Handles BtnSelectBottomFace.Click
        ' Only shows a prompt; no face is selected here.
        MsgBox("请从主窗口选择轮胎侧模底面。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub


    ' Set while the splitter is being snapped back: Mono raises SplitterMoved for that setting too.
    Private SplitterSnapping As Boolean

    ''' <summary>
    ''' Any drag snaps the splitter back. This leaves BtnCancel.Left + BtnCancel.Width + 4 of width
    ''' to the right of the splitter.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If SplitterSnapping Then Exit Sub
        ' The flag is set before the assignment because the assignment raises the event again, and
        ' that nested call exits at once. It is cleared afterwards so later drags snap again.
        SplitterSnapping = True
        Try
            ' Any exception from the assignment is swallowed, and the distance stays where the
            ' drag left it.
            SplitContainer1.SplitterDistance = SplitContainer1.Width - (BtnCancel.Width + BtnCancel.Left + SplitContainer1.SplitterWidth + 4)
        Catch Ex As Exception
        End Try
        SplitterSnapping = False
    End Sub


End Class
