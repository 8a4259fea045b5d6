Option Compare Text

Imports System.IO

Partial Public Class FormCharDistanceTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the two side lists with the pairs that hold a distance: TextBoxCharPair from
    ''' TheTransCombStrValue and, while variable-width spaces are on, TextBoxSpaceCharCombo from
    ''' TheTransCombSpaceValue. "显示全部" lists every such pair; "显示剩余" lists only those that do
    ''' not occur in the text shown above, whose pairs the cells already show.
    ''' </summary>
    Private Sub RdbShowLeft_CheckedChanged(sender As Object, e As EventArgs) Handles RdbShowLeft.CheckedChanged
        Dim OnlyLeft As Boolean = RdbShowLeft.Checked
        Dim TheText As String = RichTextBoxForDist.Text
        Dim PairList As New System.Text.StringBuilder
        Dim SpaceList As New System.Text.StringBuilder
        Dim i, j As Integer
        For i = 32 To ThePairOfCharBoundary
            For j = 32 To ThePairOfCharBoundary
                If Math.Round(TheTransCombStrValue(i, j), 12) <> 0 Then
                    If Not OnlyLeft OrElse TheText.IndexOf(ChrW(i) & ChrW(j), StringComparison.Ordinal) < 0 Then
                        PairList.Append(ChrW(i) & ChrW(j) & "  " & TheTransCombStrValue(i, j).ToString & vbCrLf)
                    End If
                End If
                If Math.Round(TheTransCombSpaceValue(i, j), 12) <> 0 Then
                    If Not OnlyLeft OrElse TheText.IndexOf(ChrW(i) & " " & ChrW(j), StringComparison.Ordinal) < 0 Then
                        SpaceList.Append(ChrW(i) & " " & ChrW(j) & "  " & TheTransCombSpaceValue(i, j).ToString & vbCrLf)
                    End If
                End If
            Next
        Next
        TextBoxCharPair.Text = PairList.ToString
        If CheckBoxUseVarSpaceChar.Checked Then
            TextBoxSpaceCharCombo.Text = SpaceList.ToString
        Else
            TextBoxSpaceCharCombo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Commits the working tables to the table set of this input zone (kept and saved with it) and
    ''' to the tables the layout of the next draw reads.
    ''' </summary>
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        ApplyBtnClick()
        For i As Integer = 0 To ThePairOfCharBoundary
            For j As Integer = 0 To ThePairOfCharBoundary
                CombStrValue(i, j) = TheTransCombStrValue(i, j)
                CombSpaceValue(i, j) = TheTransCombSpaceValue(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes every non-zero pair of ThisTable as KeyName, the two characters, "/" and the value:
    ''' the lines the workspace file uses for the same tables (" Delat", " SpChr").
    ''' </summary>
    Public Sub WritePairTableFile(ByVal ThisFileName As String, ByVal ThisTable(,) As Double, ByVal KeyName As String)
        Dim Writer As New StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
        Try
            For i = 0 To ThePairOfCharBoundary
                For j = 0 To ThePairOfCharBoundary
                    If Math.Round(ThisTable(i, j), 12) <> 0 Then Writer.WriteLine(KeyName & ChrW(i) & ChrW(j) & "/" & ThisTable(i, j).ToString(System.Globalization.CultureInfo.InvariantCulture))
                Next
            Next
        Finally
            Writer.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads a file written by WritePairTableFile (or the pair lines of a workspace file) into
    ''' ThisTable, which is cleared first. The two characters stand at fixed places after the key,
    ''' so a "/" among them is read as a character. Returns the number of pairs read.
    ''' </summary>
    Public Function ReadPairTableFile(ByVal ThisFileName As String, ByVal ThisTable(,) As Double, ByVal KeyName As String) As Integer
        Dim PairNum As Integer = 0
        Dim ThisLine As String
        Dim IsaA, IsaB As Integer
        Array.Clear(ThisTable, 0, ThisTable.Length)
        Dim Reader As New StreamReader(ThisFileName, System.Text.Encoding.Default)
        Try
            While Not Reader.EndOfStream
                ThisLine = Reader.ReadLine
                If ThisLine.StartsWith(" " & KeyName, StringComparison.Ordinal) Then ThisLine = ThisLine.Substring(1)
                If ThisLine.StartsWith(KeyName, StringComparison.Ordinal) AndAlso ThisLine.Length > KeyName.Length + 3 Then
                    IsaA = AscW(ThisLine.Chars(KeyName.Length))
                    IsaB = AscW(ThisLine.Chars(KeyName.Length + 1))
                    If RangeInAscii(IsaA, IsaB) Then
                        ThisTable(IsaA, IsaB) = Val(ThisLine.Substring(KeyName.Length + 3))
                        PairNum += 1
                    End If
                End If
            End While
        Finally
            Reader.Close()
        End Try
        Return PairNum
    End Function

    ''' <summary>
    ''' Asks for the table file, in the folder of Comb_FileName (INI\CharDist). Returns "" on cancel.
    ''' </summary>
    Private Function GetPairTableFileName(ByVal ToSave As Boolean, ByVal DefaultName As String, ByVal ThisTitle As String) As String
        Dim DefaultFile As String = Comb_FileName
        If DefaultFile = "" Then DefaultFile = IniFilePath & "\CharDist\CharDist.dst"
        Dim ThisDialog As FileDialog
        If ToSave Then
            ThisDialog = New SaveFileDialog
        Else
            ThisDialog = New OpenFileDialog
        End If
        ThisDialog.Title = ThisTitle
        ThisDialog.Filter = "字符对间距文件(*.dst)|*.dst|所有文件(*.*)|*.*"
        ThisDialog.InitialDirectory = Path.GetDirectoryName(DefaultFile)
        ThisDialog.FileName = DefaultName
        If ThisDialog.ShowDialog(Me) <> DialogResult.OK Then Return ""
        Return ThisDialog.FileName
    End Function

    Private Sub LabelOut_Click(sender As Object, e As EventArgs) Handles LabelOut.Click
        Dim ThisFile As String = GetPairTableFileName(True, "CharDist.dst", "导出字符对间距")
        If ThisFile = "" Then Exit Sub
        WritePairTableFile(ThisFile, TheTransCombStrValue, "Delat")
    End Sub

    Private Sub LabelIn_Click(sender As Object, e As EventArgs) Handles LabelIn.Click
        Dim ThisFile As String = GetPairTableFileName(False, "", "导入字符对间距")
        If ThisFile = "" Then Exit Sub
        ReadPairTableFile(ThisFile, TheTransCombStrValue, "Delat")
        RefreshTextBoxData()
        RdbShowLeft_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub LabelOutSpace_Click(sender As Object, e As EventArgs) Handles LabelOutSpace.Click
        Dim ThisFile As String = GetPairTableFileName(True, "SpaceDist.dst", "导出变宽空格对间距")
        If ThisFile = "" Then Exit Sub
        WritePairTableFile(ThisFile, TheTransCombSpaceValue, "SpChr")
    End Sub

    Private Sub LabelInSpace_Click(sender As Object, e As EventArgs) Handles LabelInSpace.Click
        Dim ThisFile As String = GetPairTableFileName(False, "", "导入变宽空格对间距")
        If ThisFile = "" Then Exit Sub
        ReadPairTableFile(ThisFile, TheTransCombSpaceValue, "SpChr")
        RefreshTextBoxData()
        RdbShowLeft_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub LabelClearCharPair_Click(sender As Object, e As EventArgs) Handles LabelClearCharPair.Click
        If MsgBox("将本区全部字符对间距清零？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.Yes Then Exit Sub
        Array.Clear(TheTransCombStrValue, 0, TheTransCombStrValue.Length)
        RefreshTextBoxData()
        RdbShowLeft_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub LabelClearSpacePair_Click(sender As Object, e As EventArgs) Handles LabelClearSpacePair.Click
        If MsgBox("将本区全部变宽空格对间距清零？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, "请确认") <> MsgBoxResult.Yes Then Exit Sub
        Array.Clear(TheTransCombSpaceValue, 0, TheTransCombSpaceValue.Length)
        RefreshTextBoxData()
        RdbShowLeft_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MsgBox("右侧列表中列出已设置间距的字符对和空格对(表中保存的数值)。" & vbCrLf & vbCrLf &
               "显示全部：列出全部已设置的字符对。" & vbCrLf &
               "显示剩余：只列出当前文字中没有出现的字符对，出现的字符对在上方表格中显示。",
               MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        MsgBox("字符对和空格对只能用于ASCII码为32~" & ThePairOfCharBoundary.ToString & "的字符，" &
               "其他字符(例如汉字)之间的间距不在表中设置。",
               MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "说明")
    End Sub

    Private Sub LabelWarning_Click(sender As Object, e As EventArgs) Handles LabelWarning.Click
        MsgBox("在以下文本行中，发现了连续空格！采用变宽空格时，不建议两个或两个以上空格连用" & vbCrLf & vbCrLf & ThisSrLineHasTwoSpace,
               MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "提示")
    End Sub

    ''' <summary>
    ''' Enter in a distance cell redraws the row, so the cells take the colours of the values just
    ''' typed (the values reach the working tables as they are typed).
    ''' </summary>
    Private Sub DistCell_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_0.KeyDown, TextBox_1.KeyDown, TextBox_2.KeyDown, TextBox_3.KeyDown, TextBox_4.KeyDown, TextBox_5.KeyDown,
            TextBox_6.KeyDown, TextBox_7.KeyDown, TextBox_8.KeyDown, TextBox_9.KeyDown, TextBox_10.KeyDown, TextBox_11.KeyDown,
            TextBox_12.KeyDown, TextBox_13.KeyDown, TextBox_14.KeyDown, TextBox_15.KeyDown, TextBox_16.KeyDown, TextBox_17.KeyDown,
            TextBox_18.KeyDown, TextBox_19.KeyDown, TextBox_20.KeyDown, TextBox_21.KeyDown, TextBox_22.KeyDown, TextBox_23.KeyDown,
            TextBox_24.KeyDown, TextBox_25.KeyDown, TextBox_26.KeyDown, TextBox_27.KeyDown, TextBox_28.KeyDown, TextBox_29.KeyDown,
            TextBox_30.KeyDown, TextBoxComboChar_0.KeyDown, TextBoxComboChar_1.KeyDown, TextBoxComboChar_2.KeyDown, TextBoxComboChar_3.KeyDown, TextBoxComboChar_4.KeyDown,
            TextBoxComboChar_5.KeyDown, TextBoxComboChar_6.KeyDown, TextBoxComboChar_7.KeyDown, TextBoxComboChar_8.KeyDown, TextBoxComboChar_9.KeyDown, TextBoxComboChar_10.KeyDown,
            TextBoxComboChar_11.KeyDown, TextBoxComboChar_12.KeyDown, TextBoxComboChar_13.KeyDown, TextBoxComboChar_14.KeyDown, TextBoxComboChar_15.KeyDown, TextBoxComboChar_16.KeyDown,
            TextBoxComboChar_17.KeyDown, TextBoxComboChar_18.KeyDown, TextBoxComboChar_19.KeyDown, TextBoxComboChar_20.KeyDown, TextBoxComboChar_21.KeyDown, TextBoxComboChar_22.KeyDown,
            TextBoxComboChar_23.KeyDown, TextBoxComboChar_24.KeyDown, TextBoxComboChar_25.KeyDown, TextBoxComboChar_26.KeyDown, TextBoxComboChar_27.KeyDown, TextBoxComboChar_28.KeyDown,
            TextBoxComboChar_29.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            RefreshTextBoxData()
        End If
    End Sub

End Class
