' Handles the export and labeling controls of the design form. ExportHzkData writes one text file
' of "Key/Value" lines per grid row into a folder beside the displayed part, adding per-row
' hole-move data and arc attributes from the part, then records the last file's path in a temp
' file. The export label calls it, and a shared flag asks for confirmation before exporting again.
' The two Excel labels load a saved or initial column setup, switch off items 15, 26 and 28, then
' call Click_To_Excel and show the width/height ratio it returns.
Option Compare Text
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Imports NXOpenUI
Partial Public Class Form_HZK_DesignForACAD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-row hole-move settings, read from LocalHzkLinkHoleMoveParam(i) during export, where i is
    ''' the grid row index.
    ''' </summary>
    Structure LocalHzkHoleMoveStruct
        Dim MoveHole As Boolean
        ''' <summary>
        ''' Parallel to DeleteThisHole; export reads both at each index from 0 through Index, so
        ''' both need at least Index + 1 elements.
        ''' </summary>
        Dim MoveArcLen() As Double
        Dim DeleteThisHole() As Boolean
        ''' <summary>
        ''' Highest index used in the two arrays, not a count: Index = 2 means three
        ''' arc-length/delete pairs.
        ''' </summary>
        Dim Index As Integer
    End Structure

    ''' <summary>
    ''' ThisFileFullPath receives the output folder, not a file path; callers show it to the user.
    ''' </summary>
    Private Sub ExportHzkData(ByRef ThisFileFullPath As String)
        Dim strStream As StreamWriter

        Dim TheOutDir As String
        Dim i As Integer

        Dim j As Integer


        Dim ModelHzkFileName As String = ""
        Dim tmpItemName As String

        Dim HzkShapeType As Integer = -1

        Dim TheArc As NXOpen.Arc = Nothing


        ' The folder sits next to the displayed part's file and is named from the display part
        ' name, so each part gets its own export folder.
        gate.ThePartFilePath = System.IO.Path.GetDirectoryName(gate.TheSess.Parts.Display.FullPath)
        TheOutDir = gate.ThePartFilePath + "\活字块数据_" + System.IO.Path.GetFileNameWithoutExtension(gate.TheDisplayPartName)
        ' An existing folder is deleted with everything in it and then recreated, so files from an
        ' earlier export, including rows since removed, never remain.
        If My.Computer.FileSystem.DirectoryExists(TheOutDir) Then
            My.Computer.FileSystem.DeleteDirectory(TheOutDir, DeleteDirectoryOption.DeleteAllContents)
            My.Computer.FileSystem.CreateDirectory(TheOutDir)
        Else
            My.Computer.FileSystem.CreateDirectory(TheOutDir)
        End If


        ThisFileFullPath = TheOutDir

        ' Stops at RowCount - 2, so the last grid row is never exported; with one row or none the
        ' loop body does not run.
        For i = 0 To DataGridView.RowCount - 2
            tmpItemName = DataGridView.Rows(i).Cells(20).Value.ToString
            HzkShapeType = -1
            ' The second check runs later, so a name containing both marker characters gets type
            ' 1; a name with neither keeps -1.
            If tmpItemName.Contains("圆") Then
                HzkShapeType = 0
            End If

            If tmpItemName.Contains("方") Then
                HzkShapeType = 1
            End If


            ModelHzkFileName = DataGridView.Rows(i).Cells(0).Value.ToString + "_" + tmpItemName + ".hzk"
            ' Append is False, so a file with the same name is overwritten; two rows with equal
            ' cells 0 and 20 leave only the later row's file. Encoding.Default writes in the
            ' system's ANSI code page.
            strStream = New StreamWriter(TheOutDir + "\" + ModelHzkFileName, False, Encoding.Default)

            Try
                strStream.WriteLine("HzkShapType" + "/" + HzkShapeType.ToString)
                ' Most geometry values come from the cells' ToolTipText rather than Value; hole
                ' count, drill depth, drill diameter and side offset come from Value.
                strStream.WriteLine("CenterRadius" + "/" + DataGridView.Rows(i).Cells(1).ToolTipText)
                strStream.WriteLine("CenterChordLength" + "/" + DataGridView.Rows(i).Cells(2).ToolTipText)
                strStream.WriteLine("TotalLength" + "/" + DataGridView.Rows(i).Cells(3).ToolTipText)
                strStream.WriteLine("HzkWidth" + "/" + DataGridView.Rows(i).Cells(4).ToolTipText)
                strStream.WriteLine("HzkHoleCount" + "/" + DataGridView.Rows(i).Cells(6).Value.ToString)
                strStream.WriteLine("HzkCornerRadius" + "/" + DataGridView.Rows(i).Cells(7).ToolTipText)
                strStream.WriteLine("HzkCornerRadius2" + "/" + DataGridView.Rows(i).Cells(8).ToolTipText)
                strStream.WriteLine("HzkHeigthInside" + "/" + DataGridView.Rows(i).Cells(9).ToolTipText)
                strStream.WriteLine("HzkHeigthOutSide" + "/" + DataGridView.Rows(i).Cells(10).ToolTipText)
                strStream.WriteLine("HzkBandWidth" + "/" + DataGridView.Rows(i).Cells(11).ToolTipText)
                strStream.WriteLine("HzkMiddleHeigth" + "/" + DataGridView.Rows(i).Cells(12).ToolTipText)
                strStream.WriteLine("HzkHoleDist" + "/" + DataGridView.Rows(i).Cells(14).ToolTipText)
                strStream.WriteLine("HzkHoleDrillDepth" + "/" + DataGridView.Rows(i).Cells(24).Value.ToString)
                strStream.WriteLine("HzkHoleDrillDia" + "/" + DataGridView.Rows(i).Cells(21).Value.ToString)
                strStream.WriteLine("HzkOffsetSideDist" + "/" + DataGridView.Rows(i).Cells(27).Value.ToString)



                ' The move block is bracketed by start and end marker lines. With Index = 2 it
                ' holds 3 pairs, 6 lines in all, each pair being an arc length followed by
                ' True/False for deletion.
                If LocalHzkLinkHoleMoveParam(i).MoveHole Then
                    strStream.WriteLine("HzkHoleMoveStart" + "/")
                    strStream.WriteLine("HzkHoleMoveIndex" + "/" + LocalHzkLinkHoleMoveParam(i).Index.ToString)
                    For j = 0 To LocalHzkLinkHoleMoveParam(i).Index
                        strStream.WriteLine(LocalHzkLinkHoleMoveParam(i).MoveArcLen(j).ToString)
                        strStream.WriteLine(LocalHzkLinkHoleMoveParam(i).DeleteThisHole(j).ToString)
                    Next
                    strStream.WriteLine("HzkHoleMoveEnd" + "/")
                End If


                ' Cell 26 is optional; the key is left out when the cell is empty.
                If DataGridView.Rows(i).Cells(26).Value IsNot Nothing Then
                    strStream.WriteLine("HzkHoleRadMoveDist" + "/" + DataGridView.Rows(i).Cells(26).Value.ToString)
                End If


                ' Cell 28 holds an object tag as text. Any failure here, such as an empty cell, a
                ' non-numeric tag, a missing object or a missing point attribute, is swallowed, so
                ' the file keeps only the lines written so far.
                Try
                    TheArc = NXOpen.Utilities.NXObjectManager.Get(CInt(DataGridView.Rows(i).Cells(28).Value.ToString))

                    If Not TheArc Is Nothing Then
                        If TheArc.HasUserAttribute("DranoTix_HzkDoublePtIndex",
                               NXOpen.NXObject.AttributeType.String, -1) Then
                            Dim HoleMidCount_INT As Integer = CInt(TheArc.GetUserAttribute("DranoTix_HzkDoublePtIndex",
                                   NXOpen.NXObject.AttributeType.String, -1).StringValue)


                            strStream.WriteLine("DranoTix_HzkDoublePtIndex" + "/" + HoleMidCount_INT.ToString)
                            strStream.WriteLine("DranoTix_HzkMidAngle" + "/" + TheArc.GetUserAttribute("DranoTix_HzkMidAngle",
                                       NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            ' Runs from 0 to the stored index inclusive, so an index of 3 writes
                            ' four x/y/z triples.
                            For m As Double = 0 To HoleMidCount_INT
                                strStream.WriteLine("Hzk_DB_Pt_x_" + "/" + m.ToString + TheArc.GetUserAttribute("Hzk_DB_Pt_x_" + m.ToString,
                                           NXOpen.NXObject.AttributeType.String, -1).StringValue)
                                strStream.WriteLine("Hzk_DB_Pt_y_" + "/" + m.ToString + TheArc.GetUserAttribute("Hzk_DB_Pt_y_" + m.ToString,
                                           NXOpen.NXObject.AttributeType.String, -1).StringValue)
                                strStream.WriteLine("Hzk_DB_Pt_z_" + "/" + m.ToString + TheArc.GetUserAttribute("Hzk_DB_Pt_z_" + m.ToString,
                                           NXOpen.NXObject.AttributeType.String, -1).StringValue)
                            Next

                        End If
                    End If
                Catch ex As Exception

                End Try

            Catch ex As Exception
                ' Any error in the row's writing lands here; the message is shown once per failing
                ' row and the loop continues with the next row.
                MsgBox("错误来自ExportHzkData()过程的For-Next循环。 请清空全部数据，然后重新拾取！" +
                       vbCrLf + vbCrLf + ex.ToString, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground,
                       Title:="错误提示")

            Finally
                ' Runs after both success and failure, so each row's stream is closed before the
                ' next one opens.
                strStream.Close()
            End Try
        Next i
        ' Set even when some rows failed, so the next click always asks before exporting again.
        LocalHzkDataHasBeenOutPut = True
        Try
            ' ModelHzkFileName holds the name from the last exported row. It stays empty when no
            ' row was exported, so no path file is written then.
            If My.Computer.FileSystem.DirectoryExists(TheSystemTempPath) And ModelHzkFileName <> "" Then
                strStream = New StreamWriter(TheSystemTempPath + "\HzkMovePathFile.txt", False, Encoding.Default)
                strStream.WriteLine(TheOutDir + "\" + ModelHzkFileName)
                strStream.Close()
            End If

        Catch ex As Exception
            MsgBox("错误来自ExportHzkData()过程" + vbCrLf + vbCrLf + ex.ToString, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground,
                   Title:="错误提示")
        End Try


    End Sub

    Private Sub LabelExportHzkData_Click(sender As Object, e As EventArgs) Handles LabelExportHzkData.Click

        ' DefaultButton2 makes No the default, so pressing Enter cancels a re-export.
        If LocalHzkDataHasBeenOutPut Then
            If MsgBox("活字块数据已经输出完毕，是否要重新输出？", MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "请确认") = MsgBoxResult.No Then Exit Sub
        End If

        Try
            Dim outFilePath As String = ""
            ExportHzkData(outFilePath)
            ' The success message appears only when temporary messages are enabled and no message
            ' thread has been started.
            If ShowTempMessageBoolean = True Then
                If ThreadShowHasBeenStartID = False Then
                    gate.ShowTempMessage("数据成功输出到： " + outFilePath)
                    Me.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Title:="错误提示")
        End Try
    End Sub

    Private Sub LabelClearAll_Click(sender As Object, e As EventArgs) Handles LabelClearAll.Click
        If MsgBox("已经查询的活字块数据将全部清空，确实要清空吗？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground, Title:="数据全部清空") = MsgBoxResult.Yes Then
            ' Only the grid rows are cleared; LocalHzkDataHasBeenOutPut and
            ' LocalHzkLinkHoleMoveParam keep their values.
            DataGridView.Rows.Clear()
        End If
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)
        MsgBox("K值：指的是活字槽通孔的长度。详见输出的DWG图", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Title:="K值说明")
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MsgBox("G值：活字块连接螺钉头部，到侧模底面的距离，不能小于一个极限值G。", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, Title:="G值说明")
    End Sub

    Private Sub LabelCutLineToAutoCAD_Click(sender As Object, e As EventArgs) Handles LabelCutLineToAutoCAD.Click
        MsgBox("功能正在开发中.....", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub Label4_Click_1(sender As Object, e As EventArgs) Handles Label4.Click
        Dim dlg As New FormExcelOutSet
        ' Passing Me makes the form the modal owner, so this handler waits until the dialog
        ' closes.
        dlg.ShowDialog(Me)
    End Sub

    Private Sub LabelHzkExcel_Click(sender As Object, e As EventArgs) Handles LabelHzkExcel.Click
        ' Uses the saved setup when it exists, otherwise the initial setup file.
        If System.IO.File.Exists(TheFixedHzkOutToExcelItemFile) Then
            ReadLastExcelSetup(TheFixedHzkOutToExcelItemFile)
        Else
            ReadLastExcelSetup(TheFixedIniHzkOutToExcelItemFile)
        End If


        Dim tmpi As Integer = 0
        ' The body runs before the test, for tmpi 0 through 30, so TheHzkOutToExcelItemStruct
        ' needs at least 31 elements. Items whose ItemIndex is 15, 26 or 28 are never output,
        ' whatever the loaded setup says.
        Do
            If TheHzkOutToExcelItemStruct(tmpi).ItemIndex = 15 Then
                TheHzkOutToExcelItemStruct(tmpi).ItemOutID = False
            End If
            If TheHzkOutToExcelItemStruct(tmpi).ItemIndex = 26 Then
                TheHzkOutToExcelItemStruct(tmpi).ItemOutID = False
            End If
            If TheHzkOutToExcelItemStruct(tmpi).ItemIndex = 28 Then
                TheHzkOutToExcelItemStruct(tmpi).ItemOutID = False
            End If
            tmpi += 1
        Loop While tmpi <= 29 + 1

        Dim Local_W_H_Scale As Double

        ' Local_W_H_Scale receives the width/height ratio from Click_To_Excel; it is rounded to
        ' four decimals for display, so 1.414213 shows as 1.4142.
        Click_To_Excel(TheOutToExcelItemHzkTitle, TheOutToExcelItemHzkImgeFile, Local_W_H_Scale)
        LabelW_H_Scale.Text = "绘图区宽高比 = " + System.Math.Round(Local_W_H_Scale, 4).ToString

    End Sub

    ''' <summary>
    ''' Follows the same steps as LabelHzkExcel_Click but with its own setup files, title and image;
    ''' it still edits TheHzkOutToExcelItemStruct, the same array.
    ''' </summary>
    Private Sub LabelDalbezoExcel_Click(sender As Object, e As EventArgs) Handles LabelDalbezoExcel.Click
        If System.IO.File.Exists(TheFixedDalbezoOutToExcelItemFile) Then
            ReadLastExcelSetup(TheFixedDalbezoOutToExcelItemFile)
        Else
            ReadLastExcelSetup(TheFixedIniDalbezoOutToExcelItemFile)
        End If


        Dim tmpi As Integer = 0
        Do
            If TheHzkOutToExcelItemStruct(tmpi).ItemIndex = 15 Then
                TheHzkOutToExcelItemStruct(tmpi).ItemOutID = False
            End If
            If TheHzkOutToExcelItemStruct(tmpi).ItemIndex = 26 Then
                TheHzkOutToExcelItemStruct(tmpi).ItemOutID = False
            End If
            If TheHzkOutToExcelItemStruct(tmpi).ItemIndex = 28 Then
                TheHzkOutToExcelItemStruct(tmpi).ItemOutID = False
            End If
            tmpi += 1
        Loop While tmpi <= 29 + 1

        Dim Local_W_H_Scale As Double
        Click_To_Excel(TheOutToExcelItemDalbezoTitle, TheOutToExcelItemDalbezoImgeFile, Local_W_H_Scale)
        LabelW_H_Scale.Text = "绘图区宽高比 = " + System.Math.Round(Local_W_H_Scale, 4).ToString
    End Sub

    Private Sub TextBoxDalbezo_G_Value_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDalbezo_G_Value.TextChanged
        Try
            ' Val reads the leading number and ignores the rest, so "12abc" gives 12 and "" or
            ' "abc" gives 0; the Catch also falls back to 0.
            HzkBottomMinSinkDepth = Val(TextBoxDalbezo_G_Value.Text)
        Catch ex As Exception
            HzkBottomMinSinkDepth = 0
        End Try
    End Sub
End Class
