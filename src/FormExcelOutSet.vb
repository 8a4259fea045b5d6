' Lets the user pick, order and rename the 31 rows of the Excel output setup held in the shared
' TheHzkOutToExcelItemStruct array, and edit the sheet subtitles, attributes and title texts.
' Apply_In_Ok copies the shared state into the list and text boxes when the form loads or after a
' setup file is read. Apply_Out_Ok copies it back on OK and before saving to a fixed setup file.
' Moving a row and editing its name or remark change the list and the shared array together, so
' both must stay in the same row order. Rows whose internal index is 15, 26 or 28 are unchecked on
' every load, save and select-all.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.UI
Imports NXOpen.Utilities
Public Class FormExcelOutSet
    Private Sub FormExcelOutSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stored widths are raised to a minimum of 80 for the first column and 60 for the others.
        ' A column saved at zero width therefore reappears, for example 0 becomes 60.
        If TheWindowLocation.HzkExcelOutFormColmunWidth0 < 80 Then TheWindowLocation.HzkExcelOutFormColmunWidth0 = 80
        If TheWindowLocation.HzkExcelOutFormColmunWidth1 < 60 Then TheWindowLocation.HzkExcelOutFormColmunWidth1 = 60
        If TheWindowLocation.HzkExcelOutFormColmunWidth2 < 60 Then TheWindowLocation.HzkExcelOutFormColmunWidth2 = 60
        If TheWindowLocation.HzkExcelOutFormColmunWidth3 < 60 Then TheWindowLocation.HzkExcelOutFormColmunWidth3 = 60

        ListViewExcelItem.Columns(0).Width = TheWindowLocation.HzkExcelOutFormColmunWidth0
        ListViewExcelItem.Columns(1).Width = TheWindowLocation.HzkExcelOutFormColmunWidth1
        ListViewExcelItem.Columns(2).Width = TheWindowLocation.HzkExcelOutFormColmunWidth2
        ListViewExcelItem.Columns(3).Width = TheWindowLocation.HzkExcelOutFormColmunWidth3

        ' Apply_In_Ok clears the list again itself, so this Clear only matters if that routine
        ' changes.
        Me.ListViewExcelItem.Items.Clear()

        Call Apply_In_Ok()
    End Sub

    ''' <summary>
    ''' Fills the list from the working array in its current row order, then fills the text boxes
    ''' from the shared title and attribute arrays. Every loop in this form runs 0 To 30, so the
    ''' list and the array are assumed to hold exactly 31 rows.
    ''' </summary>
    Private Sub Apply_In_Ok()
        Dim i As Integer
        Me.ListViewExcelItem.Items.Clear()
        For i = 0 To 30
            ListViewExcelItem.Items.Add(TheHzkOutToExcelItemStruct(i).ItemName)
            ListViewExcelItem.Items(i).SubItems.Add(TheHzkOutToExcelItemStruct(i).ItemRem)
            ' Column 2 holds the internal index padded to two digits, for example 5 shows as "05".
            ' Later handlers read it back with Val, so this text, not the row position, carries
            ' each row's identity.
            ListViewExcelItem.Items(i).SubItems.Add(Format(TheHzkOutToExcelItemStruct(i).ItemIndex, "00"))
            ' Column 3 shows the default name for the row's internal index, looked up in the
            ' default array. This stays true after the row has been renamed or moved.
            ListViewExcelItem.Items(i).SubItems.Add(TheIniHzkOutToExcelItemStruct(TheHzkOutToExcelItemStruct(i).ItemIndex).ItemName)

            ListViewExcelItem.Items(i).Checked = TheHzkOutToExcelItemStruct(i).ItemOutID

            ' Internal indices 15, 26 and 28 are never shown as checked, whatever the stored flag
            ' says.
            If TheHzkOutToExcelItemStruct(i).ItemIndex = 15 Or TheHzkOutToExcelItemStruct(i).ItemIndex = 26 Or TheHzkOutToExcelItemStruct(i).ItemIndex = 28 Then

                ListViewExcelItem.Items(i).Checked = False
            End If
        Next

        TextBoxTitle1.Text = TheOutToExcelItemSubTitle(0)
        TextBoxAttrib1.Text = TheOutToExcelItemSubAttrib(0)
        TextBoxTitle2.Text = TheOutToExcelItemSubTitle(1)
        TextBoxAttrib2.Text = TheOutToExcelItemSubAttrib(1)
        TextBoxTitle3.Text = TheOutToExcelItemSubTitle(2)
        TextBoxAttrib3.Text = TheOutToExcelItemSubAttrib(2)
        TextBoxTitle4.Text = TheOutToExcelItemSubTitle(3)
        TextBoxAttrib4.Text = TheOutToExcelItemSubAttrib(3)
        TextBoxTitle5.Text = TheOutToExcelItemSubTitle(4)
        TextBoxAttrib5.Text = TheOutToExcelItemSubAttrib(4)
        TextBoxTitle6.Text = TheOutToExcelItemSubTitle(5)
        TextBoxAttrib6.Text = TheOutToExcelItemSubAttrib(5)
        TextBoxTitle7.Text = TheOutToExcelItemSubTitle(6)
        TextBoxAttrib7.Text = TheOutToExcelItemSubAttrib(6)
        ' The eighth subtitle has a title box but no attribute box, so
        ' TheOutToExcelItemSubAttrib(7) is neither shown nor written by this form.
        TextBoxTitle8.Text = TheOutToExcelItemSubTitle(7)


        TextBoxHzkTitle.Text = TheOutToExcelItemHzkTitle
        TextBoxDalbezoTitle.Text = TheOutToExcelItemDalbezoTitle
        TextBoxCompany.Text = TheOutToExcelItemHzkCompanyName
    End Sub

    ''' <summary>
    ''' Only OK commits the checkboxes and text boxes to the shared state. Cancel just closes, but
    ''' row moves and name or remark edits have already been written to the array.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Call Apply_Out_Ok()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds every row of the working array from the list. The index comes from the "00" text in
    ''' column 2, so the array ends up in the list's on-screen order.
    ''' </summary>
    Private Sub Apply_Out_Ok()
        Dim i As Integer
        For i = 0 To 30
            TheHzkOutToExcelItemStruct(i).ItemOutID = ListViewExcelItem.Items(i).Checked
            TheHzkOutToExcelItemStruct(i).ItemIndex = Val(ListViewExcelItem.Items(i).SubItems(2).Text)
            TheHzkOutToExcelItemStruct(i).ItemName = ListViewExcelItem.Items(i).SubItems(0).Text
            TheHzkOutToExcelItemStruct(i).ItemRem = ListViewExcelItem.Items(i).SubItems(1).Text

            ' Re-applies the 15/26/28 rule to the stored flag, so a row checked by any means is
            ' still saved as not output.
            If TheHzkOutToExcelItemStruct(i).ItemIndex = 15 Or TheHzkOutToExcelItemStruct(i).ItemIndex = 26 Or TheHzkOutToExcelItemStruct(i).ItemIndex = 28 Then

                TheHzkOutToExcelItemStruct(i).ItemOutID = False
            End If
        Next

        TheOutToExcelItemSubTitle(0) = TextBoxTitle1.Text
        TheOutToExcelItemSubAttrib(0) = TextBoxAttrib1.Text
        TheOutToExcelItemSubTitle(1) = TextBoxTitle2.Text
        TheOutToExcelItemSubAttrib(1) = TextBoxAttrib2.Text
        TheOutToExcelItemSubTitle(2) = TextBoxTitle3.Text
        TheOutToExcelItemSubAttrib(2) = TextBoxAttrib3.Text
        TheOutToExcelItemSubTitle(3) = TextBoxTitle4.Text
        TheOutToExcelItemSubAttrib(3) = TextBoxAttrib4.Text
        TheOutToExcelItemSubTitle(4) = TextBoxTitle5.Text
        TheOutToExcelItemSubAttrib(4) = TextBoxAttrib5.Text
        TheOutToExcelItemSubTitle(5) = TextBoxTitle6.Text
        TheOutToExcelItemSubAttrib(5) = TextBoxAttrib6.Text
        TheOutToExcelItemSubTitle(6) = TextBoxTitle7.Text
        TheOutToExcelItemSubAttrib(6) = TextBoxAttrib7.Text
        TheOutToExcelItemSubTitle(7) = TextBoxTitle8.Text
        TheOutToExcelItemHzkTitle = TextBoxHzkTitle.Text
        TheOutToExcelItemDalbezoTitle = TextBoxDalbezoTitle.Text
        TheOutToExcelItemHzkCompanyName = TextBoxCompany.Text

    End Sub


    ''' <summary>
    ''' Any answer other than No proceeds, including closing the box. The handler checks every row,
    ''' then unchecks the three reserved indices by reading column 2.
    ''' </summary>
    Private Sub LabelSelectAll_Click(sender As Object, e As EventArgs) Handles LabelSelectAll.Click
        If MsgBox("确实要设置为全部输出吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            Dim i As Integer
            For i = 0 To 30
                ListViewExcelItem.Items(i).Checked = True
            Next
            For i = 0 To 30
                Dim ItemIndex As Integer = Val(ListViewExcelItem.Items(i).SubItems(2).Text)
                If ItemIndex = 15 Or ItemIndex = 26 Or ItemIndex = 28 Then
                    ListViewExcelItem.Items(i).Checked = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unchecks rows in the list only. The working array keeps its flags until OK or an export
    ''' copies the list back.
    ''' </summary>
    Private Sub LabelClear_Click(sender As Object, e As EventArgs) Handles LabelClear.Click
        If MsgBox("确实清空所有设置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            Dim i As Integer
            For i = 0 To 30
                ListViewExcelItem.Items(i).Checked = False
            Next
        End If
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After IniTheHzkExcelStruct runs, the list is rebuilt from the default array in default row
    ''' order. Here column 3 takes the name from the same row instead of looking it up by index.
    ''' This handler itself writes only the list; the subtitle and title boxes are left as they are.
    ''' </summary>
    Private Sub LabelDefault_Click(sender As Object, e As EventArgs) Handles LabelDefault.Click
        If MsgBox("确实要设置为原始值吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            Call IniTheHzkExcelStruct()

            Me.ListViewExcelItem.Items.Clear()
            Dim i As Integer
            For i = 0 To 30
                Me.ListViewExcelItem.Items.Add(TheIniHzkOutToExcelItemStruct(i).ItemName)
                Me.ListViewExcelItem.Items(i).SubItems.Add(TheIniHzkOutToExcelItemStruct(i).ItemRem)
                Me.ListViewExcelItem.Items(i).SubItems.Add(Format(TheIniHzkOutToExcelItemStruct(i).ItemIndex, "00"))
                Me.ListViewExcelItem.Items(i).SubItems.Add(TheIniHzkOutToExcelItemStruct(i).ItemName)

                Me.ListViewExcelItem.Items(i).Checked = TheIniHzkOutToExcelItemStruct(i).ItemOutID

                If TheIniHzkOutToExcelItemStruct(i).ItemIndex = 15 Or TheIniHzkOutToExcelItemStruct(i).ItemIndex = 26 Or TheIniHzkOutToExcelItemStruct(i).ItemIndex = 28 Then

                    Me.ListViewExcelItem.Items(i).Checked = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens at the folder and name of the last used setup file, held in
    ''' TheHzkOutToExcelItemFile.
    ''' </summary>
    Private Sub Labelexport_Click(sender As Object, e As EventArgs) Handles Labelexport.Click
        Me.SaveFileDialog1.AddExtension = True
        Me.SaveFileDialog1.Title = "导出Excel配置对话框"
        Me.SaveFileDialog1.CheckPathExists = False
        Me.SaveFileDialog1.CheckFileExists = False
        Me.SaveFileDialog1.DefaultExt = ".exltxt"
        Me.SaveFileDialog1.Filter = "Excel配置文件(*.exltxt)|*.exltxt"
        Me.SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(TheHzkOutToExcelItemFile)
        Me.SaveFileDialog1.FileName = Path.GetFileName(TheHzkOutToExcelItemFile)

        Try
            If Me.SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                Dim FileFullPath As String
                FileFullPath = Me.SaveFileDialog1.FileName
                Dim FileSingleName As String
                FileSingleName = System.IO.Path.GetFileName(FileFullPath)
                ' The four internal setup file names are refused, compared without regard to case.
                ' For example, "hzkexceloutsetup.exltxt" is also blocked, and nothing is written.
                If StrComp(FileSingleName, "IniHzkExcelOutSetup.exltxt", vbTextCompare) = 0 Or StrComp(FileSingleName, "IniDalbezoExcelOutSetup.exltxt", vbTextCompare) = 0 Or StrComp(FileSingleName, "HzkExcelOutSetup.exltxt", vbTextCompare) = 0 Or StrComp(FileSingleName, "DalbezoExcelOutSetup.exltxt", vbTextCompare) = 0 Then
                    MsgBox("这是软件内部使用的文件，不能覆盖！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "警告")
                    Exit Sub
                End If

                ' Copies the list into the working array like Apply_Out_Ok, but does not copy the
                ' subtitle, attribute or title boxes. Those reach the file only with whatever
                ' values are already in the shared arrays.
                Dim i As Integer
                For i = 0 To 30
                    TheHzkOutToExcelItemStruct(i).ItemOutID = ListViewExcelItem.Items(i).Checked
                    TheHzkOutToExcelItemStruct(i).ItemIndex = Val(ListViewExcelItem.Items(i).SubItems(2).Text)
                    TheHzkOutToExcelItemStruct(i).ItemName = ListViewExcelItem.Items(i).SubItems(0).Text
                    TheHzkOutToExcelItemStruct(i).ItemRem = ListViewExcelItem.Items(i).SubItems(1).Text
                    If TheHzkOutToExcelItemStruct(i).ItemIndex = 15 Then

                        TheHzkOutToExcelItemStruct(i).ItemOutID = False
                    End If
                    If TheHzkOutToExcelItemStruct(i).ItemIndex = 26 Then

                        TheHzkOutToExcelItemStruct(i).ItemOutID = False
                    End If
                    If TheHzkOutToExcelItemStruct(i).ItemIndex = 28 Then

                        TheHzkOutToExcelItemStruct(i).ItemOutID = False
                    End If
                Next

                ' The remembered path is updated only after SaveLastExcelSetup returns. A failed
                ' save leaves it unchanged and reports the error in the Catch.
                SaveLastExcelSetup(FileFullPath)

                TheHzkOutToExcelItemFile = FileFullPath
            End If
        Catch ex As Exception
            MsgBox("导出失败：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "错误")
        End Try
    End Sub

    Private Sub LabelImport_Click(sender As Object, e As EventArgs) Handles LabelImport.Click
        Me.OpenFileDialog1.AddExtension = True
        Me.OpenFileDialog1.Multiselect = False
        Me.OpenFileDialog1.CheckFileExists = False
        Me.OpenFileDialog1.CheckPathExists = False

        Me.OpenFileDialog1.DefaultExt = ".exltxt"
        Me.OpenFileDialog1.Filter = "Excel配置文件(*.exltxt)|*.exltxt"
        Me.OpenFileDialog1.Title = "导入Excel配置对话框"
        Me.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(TheHzkOutToExcelItemFile)
        Me.OpenFileDialog1.FileName = Path.GetFileName(TheHzkOutToExcelItemFile)
        ' Any exception from the read or the rebuild ends here silently. The list and the rows
        ' of the struct array then go back to what they were before the import.
        Dim OldItems(Me.ListViewExcelItem.Items.Count - 1) As ListViewItem
        ' Snapshots are taken before the dialog opens, so a cancelled dialog needs no restore.
        Me.ListViewExcelItem.Items.CopyTo(OldItems, 0)
        Dim OldStructs(30) As HzkExcelOutStruct
        For k As Integer = 0 To 30
            OldStructs(k) = TheHzkOutToExcelItemStruct(k)
        Next
        Try
            If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then

                Dim FileFullPath As String
                FileFullPath = Me.OpenFileDialog1.FileName

                ' The remembered path is set before the read. The Catch below restores the list
                ' and the struct rows but not this path.
                TheHzkOutToExcelItemFile = FileFullPath
                ReadLastExcelSetup(TheHzkOutToExcelItemFile)

                Me.ListViewExcelItem.Items.Clear()
                Dim i As Integer
                For i = 0 To 30
                    Me.ListViewExcelItem.Items.Add(TheHzkOutToExcelItemStruct(i).ItemName)
                    Me.ListViewExcelItem.Items(i).SubItems.Add(TheHzkOutToExcelItemStruct(i).ItemRem)
                    Me.ListViewExcelItem.Items(i).SubItems.Add(Format(TheHzkOutToExcelItemStruct(i).ItemIndex, "00"))
                    ' The default-name lookup uses the index read from the file. An index with no
                    ' matching row in the default array raises an exception here, which sends
                    ' control to the Catch.
                    Me.ListViewExcelItem.Items(i).SubItems.Add(TheIniHzkOutToExcelItemStruct(TheHzkOutToExcelItemStruct(i).ItemIndex).ItemName)

                    ' Unlike Apply_In_Ok, this rebuild refreshes only the list; the subtitle and
                    ' title boxes keep their earlier text.
                    Me.ListViewExcelItem.Items(i).Checked = TheHzkOutToExcelItemStruct(i).ItemOutID

                    If TheHzkOutToExcelItemStruct(i).ItemIndex = 15 Or TheHzkOutToExcelItemStruct(i).ItemIndex = 26 Or TheHzkOutToExcelItemStruct(i).ItemIndex = 28 Then

                        Me.ListViewExcelItem.Items(i).Checked = False
                    End If
                Next
            End If
        Catch ex As Exception
            For k As Integer = 0 To 30
                TheHzkOutToExcelItemStruct(k) = OldStructs(k)
            Next
            Me.ListViewExcelItem.Items.Clear()
            ' The saved items were taken off the list by Clear, so they can be added back.
            Me.ListViewExcelItem.Items.AddRange(OldItems)
        End Try
    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        MsgBox("内部编号为15,26,28的项，属于本软件内部使用，不能输出！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    ''' <summary>
    ''' Swaps all four fields of two array entries through a temporary copy. Both arguments are
    ''' ByRef, so the caller's array elements themselves change.
    ''' </summary>
    Private Sub ChangeExcelStruct(ByRef ExcelStruct1 As HzkExcelOutStruct, ByRef ExcelStruct2 As HzkExcelOutStruct)
        Dim ExcelStruct3 As HzkExcelOutStruct
        ExcelStruct3.ItemIndex = ExcelStruct1.ItemIndex
        ExcelStruct3.ItemName = ExcelStruct1.ItemName
        ExcelStruct3.ItemRem = ExcelStruct1.ItemRem
        ExcelStruct3.ItemOutID = ExcelStruct1.ItemOutID

        ExcelStruct1.ItemIndex = ExcelStruct2.ItemIndex
        ExcelStruct1.ItemName = ExcelStruct2.ItemName
        ExcelStruct1.ItemRem = ExcelStruct2.ItemRem
        ExcelStruct1.ItemOutID = ExcelStruct2.ItemOutID

        ExcelStruct2.ItemIndex = ExcelStruct3.ItemIndex
        ExcelStruct2.ItemName = ExcelStruct3.ItemName
        ExcelStruct2.ItemRem = ExcelStruct3.ItemRem
        ExcelStruct2.ItemOutID = ExcelStruct3.ItemOutID
    End Sub


    Private Sub BtnUp_Click(sender As Object, e As EventArgs) Handles BtnUp.Click
        Dim lvt As ListViewItem
        Dim SelItemIndex As Integer
        If ListViewExcelItem.SelectedItems.Count > 0 Then

            ' A clone is inserted rather than the selected item, because a ListViewItem cannot sit
            ' in a list twice.
            lvt = ListViewExcelItem.SelectedItems(0).Clone

            SelItemIndex = ListViewExcelItem.SelectedItems(0).Index

            If SelItemIndex > 0 Then

                ' The array rows are swapped first, so the array stays in the same order as the
                ' list after the move.
                Call ChangeExcelStruct(TheHzkOutToExcelItemStruct(SelItemIndex), TheHzkOutToExcelItemStruct(SelItemIndex - 1))

                ' With the selection at row 4, the clone goes in at row 3 and the original shifts
                ' to row 5, which is the row removed next.
                ListViewExcelItem.Items.Insert(SelItemIndex - 1, lvt)


                ListViewExcelItem.Items.RemoveAt(SelItemIndex + 1)
                ' The clone is newly added, so selection and focus are set on it explicitly.
                ' Setting selection raises SelectedIndexChanged and refills the name and remark
                ' boxes.
                lvt.Selected = True

                lvt.EnsureVisible()

                lvt.Focused = True
                ListViewExcelItem.Focus()
            End If
        End If
    End Sub

    Private Sub BtnDown_Click(sender As Object, e As EventArgs) Handles BtnDown.Click
        Dim lvt As ListViewItem
        Dim SelItemIndex As Integer

        If ListViewExcelItem.SelectedItems.Count > 0 Then
            Dim LvItemsMaxIndex As Integer
            ' The last row, 30 when the list is full, cannot move down.
            LvItemsMaxIndex = ListViewExcelItem.Items.Count - 1

            lvt = ListViewExcelItem.SelectedItems(0).Clone

            SelItemIndex = ListViewExcelItem.SelectedItems(0).Index

            If SelItemIndex < LvItemsMaxIndex Then

                Call ChangeExcelStruct(TheHzkOutToExcelItemStruct(SelItemIndex), TheHzkOutToExcelItemStruct(SelItemIndex + 1))

                ' With the selection at row 4, the clone is inserted at row 6, after the row below
                ' it. Removing the original at row 4 then moves the clone to row 5.
                ListViewExcelItem.Items.Insert(SelItemIndex + 2, lvt)
                ListViewExcelItem.Items.RemoveAt(SelItemIndex)

                lvt.Selected = True

                lvt.EnsureVisible()

                lvt.Focused = True

                ListViewExcelItem.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any answer other than No commits the whole form to the shared state, then writes it to the
    ''' fixed file. Unlike the export handler, no file name check is done and no error is caught
    ''' here.
    ''' </summary>
    Private Sub LabelOutForHzk_Click(sender As Object, e As EventArgs) Handles LabelOutForHzk.Click
        If MsgBox("确实要将当前配置保存为活字块配置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            Call Apply_Out_Ok()
            SaveLastExcelSetup(TheFixedHzkOutToExcelItemFile)
            MsgBox("保存完毕！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "导出成功")
        End If
    End Sub

    Private Sub LabelOutForDalbezo_Click(sender As Object, e As EventArgs) Handles LabelOutForDalbezo.Click
        If MsgBox("确实要将当前配置保存为活字槽配置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            Call Apply_Out_Ok()
            SaveLastExcelSetup(TheFixedDalbezoOutToExcelItemFile)
            MsgBox("保存完毕！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "导出成功")
        End If
    End Sub

    ''' <summary>
    ''' Reads the default setup file into the shared state, then refreshes the list and every text
    ''' box from it. Unsaved changes on the form are replaced.
    ''' </summary>
    Private Sub LabelInDefaultHzk_Click(sender As Object, e As EventArgs) Handles LabelInDefaultHzk.Click
        If MsgBox("确实要导入活字块默认配置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            ReadLastExcelSetup(TheFixedIniHzkOutToExcelItemFile)
            Call Apply_In_Ok()
            MsgBox("成功导入默认活字块配置！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "导入成功")
        End If
    End Sub

    Private Sub LabelInDefaultDalbezo_Click(sender As Object, e As EventArgs) Handles LabelInDefaultDalbezo.Click
        If MsgBox("确实要导入活字槽默认配置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            ReadLastExcelSetup(TheFixedIniDalbezoOutToExcelItemFile)
            Call Apply_In_Ok()
            MsgBox("成功导入默认活字槽配置！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "导入成功")
        End If
    End Sub


    ''' <summary>
    ''' Writes the edited name to the selected row in both the list and the array, at the same
    ''' position. This relies on the two being in the same order.
    ''' </summary>
    Private Sub TextBoxExcelItemName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxExcelItemName.TextChanged
        Dim SelItemIndex As Integer
        If ListViewExcelItem.SelectedItems.Count > 0 Then
            SelItemIndex = ListViewExcelItem.SelectedItems(0).Index
            If SelItemIndex >= 0 Then
                ' Filling this box from SelectedIndexChanged also fires this handler. That writes
                ' the row's own name back to it, so nothing changes.
                ListViewExcelItem.SelectedItems(0).SubItems(0).Text = TextBoxExcelItemName.Text
                TheHzkOutToExcelItemStruct(SelItemIndex).ItemName = TextBoxExcelItemName.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the name handler, but for the remark in column 1 and the ItemRem field.
    ''' </summary>
    Private Sub TextBoxExcelItemRem_TextChanged(sender As Object, e As EventArgs) Handles TextBoxExcelItemRem.TextChanged
        Dim SelItemIndex As Integer
        If ListViewExcelItem.SelectedItems.Count > 0 Then
            SelItemIndex = ListViewExcelItem.SelectedItems(0).Index
            If SelItemIndex >= 0 Then
                ListViewExcelItem.SelectedItems(0).SubItems(1).Text = TextBoxExcelItemRem.Text
                TheHzkOutToExcelItemStruct(SelItemIndex).ItemRem = TextBoxExcelItemRem.Text
            End If
        End If
    End Sub

    Private Sub ListViewExcelItem_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListViewExcelItem.ItemSelectionChanged

        If (e.ItemIndex >= 0) Then
            If (ListViewExcelItem.SelectedIndices.Count = 0) Then
                Exit Sub
            End If
            Dim SelItemIndex As Integer
            SelItemIndex = ListViewExcelItem.SelectedItems(0).Index
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row's name and remark into the edit boxes. The remark box is set first,
    ''' and each assignment fires its TextChanged handler against the same selected row.
    ''' </summary>
    Private Sub ListViewExcelItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewExcelItem.SelectedIndexChanged
        Dim SelItemIndex As Integer

        If ListViewExcelItem.SelectedItems.Count > 0 Then
            SelItemIndex = ListViewExcelItem.SelectedItems(0).Index
            If SelItemIndex >= 0 Then
                Me.TextBoxExcelItemRem.Text = ListViewExcelItem.SelectedItems(0).SubItems(1).Text
                Me.TextBoxExcelItemName.Text = ListViewExcelItem.SelectedItems(0).SubItems(0).Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores each row's name from the default array, found by the internal index in column 2. A
    ''' moved row therefore gets its own default name. Only the list text changes; the array is
    ''' updated at OK or export.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        If MsgBox("确实要将项目名称恢复为默认状态吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then
            Dim i, IniStructIndex As Integer
            For i = 0 To 30

                IniStructIndex = Val(ListViewExcelItem.Items(i).SubItems(2).Text)
                ListViewExcelItem.Items(i).SubItems(0).Text = TheIniHzkOutToExcelItemStruct(IniStructIndex).ItemName

            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like the name restore above, but for the remark column.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        If MsgBox("确实要将项目标记恢复为默认状态吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then
            Dim i, IniStructIndex As Integer
            For i = 0 To 30

                IniStructIndex = Val(ListViewExcelItem.Items(i).SubItems(2).Text)
                ListViewExcelItem.Items(i).SubItems(1).Text = TheIniHzkOutToExcelItemStruct(IniStructIndex).ItemRem

            Next
        End If
    End Sub

    ''' <summary>
    ''' Stores the current column widths for the next load, which then raises any width below its
    ''' minimum.
    ''' </summary>
    Private Sub FormExcelOutSet_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        TheWindowLocation.HzkExcelOutFormColmunWidth0 = ListViewExcelItem.Columns(0).Width
        TheWindowLocation.HzkExcelOutFormColmunWidth1 = ListViewExcelItem.Columns(1).Width
        TheWindowLocation.HzkExcelOutFormColmunWidth2 = ListViewExcelItem.Columns(2).Width
        TheWindowLocation.HzkExcelOutFormColmunWidth3 = ListViewExcelItem.Columns(3).Width
    End Sub

    ''' <summary>
    ''' Reads the fixed setup file last written by the matching save button above, then refreshes
    ''' the whole form from it.
    ''' </summary>
    Private Sub LabelInForHzk_Click(sender As Object, e As EventArgs) Handles LabelInForHzk.Click
        If MsgBox("确实要导入当前活字块配置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            ReadLastExcelSetup(TheFixedHzkOutToExcelItemFile)
            Call Apply_In_Ok()
            MsgBox("成功导入当前活字块配置！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "导入成功")
        End If
    End Sub

    ''' <summary>
    ''' Works like the handler above, using the fixed Dalbezo setup file.
    ''' </summary>
    Private Sub LabelInForDalbezo_Click(sender As Object, e As EventArgs) Handles LabelInForDalbezo.Click
        If MsgBox("确实要导入当前活字槽配置吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.No Then

            ReadLastExcelSetup(TheFixedDalbezoOutToExcelItemFile)
            Call Apply_In_Ok()
            MsgBox("成功导入当前活字槽配置！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "导入成功")
        End If
    End Sub
End Class
