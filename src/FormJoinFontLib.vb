' Merges character-definition libraries stored as line-based text files: one original library and
' any number of added libraries are each parsed into per-character blocks, the additions overwrite
' or extend the original's blocks, and the result is saved to a new file. ReadAndClassifyFontLib
' is the single parser. Both the merge in BtnJoin_Click and the duplicate removal in
' RemoveRepeatChar call it, then write the enabled blocks in slot order. Its output keeps the rule
' that character k of the returned string is the character whose block sits in slot k, and the
' merge relies on that rule to find slots. The two browse handlers must run first, because they
' fill the list boxes, the text boxes and the LocalIniIndex/LocalNewIndex flags that the join
' button checks.
Imports System.IO

''' <summary>
''' Each block is a FontLibLineStruct. LineStr holds its raw lines, and LineIndex is the last used
''' index in LineStr; it is -1 on unused preallocated slots, so the write loops skip them. LineOut
''' is set True on every slot created here and decides whether a writer emits the block.
''' LocalBoundaryFont and LocalBoundaryLine are the initial upper bounds of the slot and line
''' arrays; past them the arrays grow one element at a time. ThisChar is filled in only for blocks
''' that the merge appends.
''' </summary>
Public Class FormJoinFontLib
#Region "声明数据结构"
    ''' <summary>
    ''' 字库中某一行的数据结构定义
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure FontLibLineStruct
        '字符
        Public ThisChar As Char
        '以字符开始的一个字的所有数据行，包括开头的 Start Letter Type    R  和结尾的 End Letter Type    R
        ''' <summary>
        ''' 某一行的内容
        ''' </summary>
        ''' <remarks></remarks>
        Public LineStr() As String
        ''' <summary>
        ''' 是否输出这一行
        ''' </summary>
        ''' <remarks></remarks>
        Public LineOut As Boolean
        ''' <summary>
        ''' 这一行最大的索引
        ''' </summary>
        ''' <remarks></remarks>
        Public LineIndex As Integer
    End Structure
#End Region

#Region "变量"
    ''' <summary>
    ''' 原始字库文件，带路径
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalIniFontFile As String
    ''' <summary>
    ''' 原始字库的最大索引
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalIniIndex As Integer = -1
    ''' <summary>
    ''' 新加入的字库文件的最大索引
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalNewIndex As Integer = -1
    ''' <summary>
    ''' 新加入的字库文件，带路径
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalNewFontFileNames() As String
    ''' <summary>
    ''' 字符边界
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalBoundaryFont As Integer = 1000
    ''' <summary>
    ''' 行号边界
    ''' </summary>
    ''' <remarks></remarks>
    Private LocalBoundaryLine As Integer = 1000
#End Region

#Region "过程"
    ''' <summary>
    ''' 初始化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FormJoinFontLib_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both flags start at -1, meaning nothing has been chosen; BtnJoin_Click refuses to run
        ' while either one is negative.
        LocalIniIndex = -1
        LocalNewIndex = -1
        ' Kept disabled until an original is picked, because RemoveRepeatChar reads
        ' ListBoxIniLib.Items(0), which throws on an empty list.
        LabelRemoveRepeatChar.Enabled = False
        TextBoxIniLib.Text = ""
    End Sub
    ''' <summary>
    ''' 事件，退出窗体
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' 选择新加入的字库
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LabelNewLibBroswer_Click(sender As Object, e As EventArgs) Handles LabelNewLibBroswer.Click
        Dim ThisMaxIndex As Integer = -2
        Try
            OpenFileDialog1.AddExtension = True
            ' Several additions can be chosen at once; they are merged in the order FileNames
            ' returns them, and a later file overwrites an earlier one for a shared character.
            OpenFileDialog1.Multiselect = True
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.DefaultExt = "*.flb"
            OpenFileDialog1.Filter = "字库(*.flb)|*.flb"
            OpenFileDialog1.FileName = "myFont.flb"
            OpenFileDialog1.Title = "选择要新加入的字库"
            If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' The full paths are kept here and used directly by the merge, while the text box
                ' shows only the first file's folder and the list shows only bare names.
                LocalNewFontFileNames = OpenFileDialog1.FileNames
                TextBoxNewLib.Text = System.IO.Path.GetDirectoryName(LocalNewFontFileNames(0))
                ThisMaxIndex = LocalNewFontFileNames.Length - 1
                ' LocalNewIndex becomes the last index of the array, so three files give 2.
                LocalNewIndex = ThisMaxIndex
                ListBoxNewLib.Items.Clear()
                For I = 0 To ThisMaxIndex
                    ListBoxNewLib.Items.Add(System.IO.Path.GetFileName(LocalNewFontFileNames(I)))
                Next
            Else
                ' Cancelling clears the selection and resets the flag, which blocks the join.
                TextBoxNewLib.Text = ""
                ListBoxNewLib.Items.Clear()
                LocalNewIndex = -1
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 选择原始字库
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LabelIniLibBroswer_Click(sender As Object, e As EventArgs) Handles LabelIniLibBroswer.Click
        Try
            ListBoxIniLib.Items.Clear()
            OpenFileDialog1.AddExtension = True
            ' Only one file can be chosen; its path is rebuilt later from the folder in
            ' TextBoxIniLib plus the single name in ListBoxIniLib.
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.DefaultExt = "*.flb"
            OpenFileDialog1.Filter = "字库(*.flb)|*.flb"
            OpenFileDialog1.FileName = "myFont.flb"
            OpenFileDialog1.Title = "选择原始字库"
            If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim ThisFileName As String = OpenFileDialog1.FileName
                TextBoxIniLib.Text = System.IO.Path.GetDirectoryName(ThisFileName)
                ListBoxIniLib.Items.Clear()
                ListBoxIniLib.Items.Add(System.IO.Path.GetFileName(ThisFileName))
                ' Setting 0 marks an original as chosen; BtnJoin_Click only checks that the value
                ' is not negative.
                LocalIniIndex = 0
                LabelRemoveRepeatChar.Enabled = True
                ' Choosing the original asks before rewriting it on disk; the reader keeps only
                ' lines inside character blocks, so once confirmed any other lines are gone from
                ' the file afterwards.
                LabelRemoveRepeatChar_Click(sender, e)
            Else
                ' Without a chosen original, the remove action stays unavailable for the same
                ' empty-list reason as at load.
                LabelRemoveRepeatChar.Enabled = False
                TextBoxIniLib.Text = ""
                ListBoxIniLib.Items.Clear()
                LocalIniIndex = -1
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 更新并合并字库
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnJoin_Click(sender As Object, e As EventArgs) Handles BtnJoin.Click
        Try
            ' The guards run in order: an original is chosen, the original still exists on disk,
            ' and additions are chosen.
            If LocalIniIndex < 0 Then
                MsgBox("还没有指定初始字库！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical,
                       "请先指定初始字库")
                Exit Sub
            End If
            ' The path is reassembled from whatever folder TextBoxIniLib holds at click time plus
            ' the listed name.
            LocalIniFontFile = TextBoxIniLib.Text + "\" + ListBoxIniLib.GetItemText(ListBoxIniLib.Items(0))
            If IO.File.Exists(LocalIniFontFile) = False Then
                MsgBox("指定的初始字库不存在！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question,
                       "初始字库不存在")
                Exit Sub
            End If
            If LocalNewIndex < 0 Then
                MsgBox("还没有指定新加入的字库！", MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question,
                       "请先指定新加入的字库")
                Exit Sub
            End If
            '可以开始正式处理了
            Dim OldFontLib() As FontLibLineStruct = Nothing
            Dim OldFontLibIndex As Integer
            Dim OldFontLibString As String = ""
            ' OldFontLibString lists the original's characters in slot order, so a character's
            ' position in it is also its slot in OldFontLib.
            ReadAndClassifyFontLib(LocalIniFontFile, OldFontLib, OldFontLibIndex, OldFontLibString)
            Dim NewFontLib() As FontLibLineStruct = Nothing
            Dim NewFontLibIndex As Integer
            Dim NewFontLibString As String = ""
            Dim INewFont As Integer
            Dim ILine As Integer
            Dim ThisIndex As Integer = -1
            ' Additions are applied one after another onto the same OldFontLib, so for a character
            ' present in several files, the last file processed wins.
            For INewFont = 0 To LocalNewIndex
                ' Each call reallocates NewFontLib, so it holds only the current addition's
                ' blocks.
                ReadAndClassifyFontLib(LocalNewFontFileNames(INewFont), NewFontLib,
                                       NewFontLibIndex, NewFontLibString)
                For J = 0 To NewFontLibIndex
                    ' The reader adds each character to its string only once, so LastIndexOf finds
                    ' that single position, which is the slot to overwrite. For example, with
                    ' original "AB" and addition "BC", B is found at 1 and slot 1 takes the new
                    ' lines, while C is not found and is appended as slot 2.
                    ThisIndex = OldFontLibString.LastIndexOf(NewFontLibString(J))
                    If ThisIndex >= 0 Then
                        '找到了，就替换
                        OldFontLib(ThisIndex).LineIndex = NewFontLib(J).LineIndex
                        ' LineStr is reallocated to exactly the new block's length before copying,
                        ' so no lines from a longer old block remain.
                        ReDim OldFontLib(ThisIndex).LineStr(NewFontLib(J).LineIndex)
                        System.Array.Copy(NewFontLib(J).LineStr,
                                          OldFontLib(ThisIndex).LineStr,
                                          OldFontLib(ThisIndex).LineIndex + 1)
                    Else
                        '没找到
                        OldFontLibIndex += 1
                        ' The reader preallocated slots up to index LocalBoundaryFont with LineOut
                        ' True, so the array only has to grow once appends pass that bound.
                        If OldFontLibIndex > LocalBoundaryFont Then
                            ReDim Preserve OldFontLib(OldFontLibIndex)
                        End If
                        OldFontLib(OldFontLibIndex).LineOut = True
                        OldFontLib(OldFontLibIndex).LineIndex = NewFontLib(J).LineIndex
                        ReDim OldFontLib(OldFontLibIndex).LineStr(OldFontLib(OldFontLibIndex).LineIndex)
                        System.Array.Copy(NewFontLib(J).LineStr,
                                          OldFontLib(OldFontLibIndex).LineStr,
                                          OldFontLib(OldFontLibIndex).LineIndex + 1)
                        ' Appending the character to OldFontLibString at once keeps position equal
                        ' to slot, so a later addition with the same character replaces this block
                        ' instead of appending a second one.
                        OldFontLib(OldFontLibIndex).ThisChar = NewFontLibString(J)
                        OldFontLibString = OldFontLibString + OldFontLib(OldFontLibIndex).ThisChar.ToString()
                    End If
                Next
            Next
            Dim NewFileName As String
            Dim ExtString As String = System.IO.Path.GetExtension(LocalIniFontFile)
            ' The default name puts "_New" before the original's extension, so font.flb becomes
            ' font_New.flb.
            NewFileName = System.IO.Path.GetFileNameWithoutExtension(LocalIniFontFile) & "_New" &
                          ExtString
            With SaveFileDialog1
                .AddExtension = True
                .Title = "保存新字库文件对话框"
                .CheckPathExists = False
                .DefaultExt = ".flb"
                .Filter = "新字库文件(*.flb)|*.flb"
                .InitialDirectory = OpenFileDialog1.InitialDirectory
                .FileName = NewFileName
            End With
            If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                NewFileName = SaveFileDialog1.FileName
            Else
                ' Cancelling the save discards the merged result; nothing has been written to disk
                ' at this point.
                Exit Sub
            End If
            Dim MySaveStream As StreamWriter
            ' False overwrites any existing file, and the encoding matches the one the reader
            ' uses.
            MySaveStream = New StreamWriter(NewFileName, False, System.Text.Encoding.Default)
            Try
            ' Blocks are written in slot order: the original's characters in first-seen order,
            ' then appended characters in the order they were met.
            For INewFont = 0 To OldFontLibIndex
                If OldFontLib(INewFont).LineOut Then
                    For ILine = 0 To OldFontLib(INewFont).LineIndex
                        MySaveStream.WriteLine(OldFontLib(INewFont).LineStr(ILine))
                    Next
                End If
            Next
            Finally
                MySaveStream.Close()
            End Try
            ' The form closes only after a completed save; an exception anywhere above goes to the
            ' handler below and leaves the form open.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 读取一个字库，并分割为结构
    ''' </summary>
    ''' <param name="ThisFile">字库文件名，带路径</param>
    ''' <param name="ThisFontLib">字库结构数组</param>
    ''' <param name="FontIndex">字库结构数组最大索引</param>
    ''' <param name="ThisFontString">字库中存在的所有字符清单</param>
    ''' <remarks></remarks>
    Private Sub ReadAndClassifyFontLib(ByVal ThisFile As String, ByRef ThisFontLib() As FontLibLineStruct,
                                       ByRef FontIndex As Integer, ByRef ThisFontString As String)
        Dim ThisLineStr As String = ""
        Dim MyStream As StreamReader = Nothing
        ' A fresh array is allocated on every call, replacing whatever the caller passed in; slots
        ' 0 to LocalBoundaryFont start with LineIndex -1.
        ReDim ThisFontLib(LocalBoundaryFont)
        For I = 0 To LocalBoundaryFont
            ThisFontLib(I).ThisChar = " "c
            ThisFontLib(I).LineOut = True
            ReDim ThisFontLib(I).LineStr(LocalBoundaryLine)
            ThisFontLib(I).LineIndex = -1
        Next
        Dim ThisFontStringPoint As Char
        Dim ThisFontLibIndex As Integer
        Dim ThisLineIndex As Integer
        Dim ThisFontIndex As Integer
        Dim IsFirstFromS As Boolean
        Dim IsFirstFromBackSlash As Boolean
        ThisFontString = ""
        ThisFontLibIndex = -1
        MyStream = New StreamReader(ThisFile, System.Text.Encoding.Default)
        Try
        While MyStream.EndOfStream = False
            IsFirstFromS = False
            IsFirstFromBackSlash = False
            ThisLineStr = MyStream.ReadLine()
            ' A block starts either with a "Start Letter Type" line, whose 21-character prefix
            ' puts the character at index 21, or with a line beginning with "\", whose character
            ' is at index 1.
            If ThisLineStr.StartsWith("Start Letter Type    ") Then
                ThisLineIndex = -1
                IsFirstFromS = True
                ThisFontStringPoint = ThisLineStr.Chars(21)
                ThisLineIndex = 0
                ' A character seen before reuses its slot and gets a blank line array, so a later
                ' block for the same character replaces the earlier one but keeps the earlier
                ' position.
                Dim ThisFontStringIndex As Integer = ThisFontString.IndexOf(ThisFontStringPoint)
                If ThisFontStringIndex < 0 Then
                    '不存在
                    ThisFontString = ThisFontString + ThisFontStringPoint.ToString()
                    ' The slot index and the new character's position in ThisFontString both
                    ' advance by one together, which keeps the string and the array aligned.
                    ThisFontLibIndex += 1
                    ' Slots beyond the preallocated bound are added one at a time and each gets
                    ' its own line array.
                    If ThisFontLibIndex > LocalBoundaryFont Then
                        ReDim Preserve ThisFontLib(ThisFontLibIndex)
                        ReDim ThisFontLib(ThisFontLibIndex).LineStr(LocalBoundaryLine)
                        ThisFontLib(ThisFontLibIndex).LineOut = True
                    End If
                    ThisFontIndex = ThisFontLibIndex
                Else
                    '存在
                    ThisFontIndex = ThisFontStringIndex
                    ReDim ThisFontLib(ThisFontIndex).LineStr(LocalBoundaryLine)
                End If
                ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex) = ThisLineStr
            End If
            ' This test runs on the same line after the Start check; a Start line never begins
            ' with "\", so at most one branch takes a given line.
            If ThisLineStr.StartsWith("\") Then
                ThisLineIndex = -1
                IsFirstFromBackSlash = True
                ThisFontStringPoint = ThisLineStr.Chars(1)
                ThisLineIndex = 0
                Dim ThisFontStringIndex As Integer = ThisFontString.IndexOf(ThisFontStringPoint)
                If ThisFontStringIndex < 0 Then
                    '不存在
                    ThisFontString = ThisFontString + ThisFontStringPoint.ToString()
                    ThisFontLibIndex += 1
                    If ThisFontLibIndex > LocalBoundaryFont Then
                        ReDim Preserve ThisFontLib(ThisFontLibIndex)
                        ReDim ThisFontLib(ThisFontLibIndex).LineStr(LocalBoundaryLine)
                        ThisFontLib(ThisFontLibIndex).LineOut = True
                    End If
                    ThisFontIndex = ThisFontLibIndex
                Else
                    '存在
                    ThisFontIndex = ThisFontStringIndex
                    ReDim ThisFontLib(ThisFontIndex).LineStr(LocalBoundaryLine)
                End If
                ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex) = ThisLineStr
            End If
            ' Lines that open no block and are not consumed by a block loop are read and dropped
            ' here.
            If (IsFirstFromS Or IsFirstFromBackSlash) Then
                ' Reading continues until a line starting with "$" or with "End Letter Type" plus
                ' six spaces has been stored, or the file ends. The test looks at the line stored
                ' last, so the terminating line becomes part of the block.
                Do While (MyStream.EndOfStream = False AndAlso ThisLineStr.StartsWith("$") = False And
                        ThisLineStr.StartsWith("End Letter Type      ") = False)
                    ThisLineStr = MyStream.ReadLine()
                    ThisLineIndex += 1
                    ' Line arrays grow by one element for each line beyond LocalBoundaryLine.
                    If ThisLineIndex > LocalBoundaryLine Then
                        ReDim Preserve ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex)
                    End If
                    ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex) = ThisLineStr
                Loop
                If IsFirstFromS Then
                    '对于结尾为 End Letter Type    xx 的，多一个 $ 行，再多读一行
                    ThisLineStr = MyStream.ReadLine()
                    ThisLineIndex += 1
                    If ThisLineIndex > LocalBoundaryLine Then
                        ReDim Preserve ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex)
                    End If
                    ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex) = ThisLineStr
                End If
                ' LineIndex records the last stored line; a Start line, two data lines, an End
                ' line and a "$" line give 4.
                ThisFontLib(ThisFontIndex).LineIndex = ThisLineIndex
            End If
        End While
        ' Only the block handled last is trimmed to its used length; the other blocks keep their
        ' full default arrays, and the writers read only up to LineIndex.
        ReDim Preserve ThisFontLib(ThisFontIndex).LineStr(ThisLineIndex)
        ' FontIndex is the last used slot, or -1 when the file contains no blocks.
        FontIndex = ThisFontLibIndex
        Finally
            MyStream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' 事件，移除重复字符
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LabelRemoveRepeatChar_Click(sender As Object, e As EventArgs) Handles LabelRemoveRepeatChar.Click
        ' Answering No leaves the file untouched; this prompt also appears each time an original
        ' is chosen.
        If MsgBox("确实要移除字库" & ListBoxIniLib.GetItemText(ListBoxIniLib.Items(0)) &
                  "中的重复字符吗？",
                  MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                  "请确认") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            RemoveRepeatChar()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' 过程，移除重复字符
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveRepeatChar()
        Dim MyStream As StreamWriter = Nothing
        LocalIniFontFile = TextBoxIniLib.Text + "\" + ListBoxIniLib.GetItemText(ListBoxIniLib.Items(0))
        Dim I As Integer
        Dim ILine As Integer
        Dim FontLib() As FontLibLineStruct = Nothing
        Dim FontLibIndex As Integer
        Dim FontLibString As String = ""
        ' Reading through the parser collapses duplicate characters, because each character keeps
        ' the slot of its first appearance and the lines of its last.
        ReadAndClassifyFontLib(LocalIniFontFile, FontLib, FontLibIndex, FontLibString)
        Dim TempFile As String = LocalIniFontFile & ".tmp"
        Try
            ' The whole file is read first and written to a temporary file beside it, which then
            ' replaces the original, so a failed write leaves the original as it was.
            MyStream = New StreamWriter(TempFile, False, System.Text.Encoding.Default)
            For I = 0 To FontLibIndex
                If FontLib(I).LineOut Then
                    For ILine = 0 To FontLib(I).LineIndex
                        MyStream.WriteLine(FontLib(I).LineStr(ILine))
                    Next
                End If
            Next
            ' The writer is closed before File.Replace so that the temporary file is complete and
            ' released when it is moved.
            MyStream.Close()
            ' File.Replace moves the temporary file over the original and keeps no backup, because
            ' Nothing is passed as the backup path.
            File.Replace(TempFile, LocalIniFontFile, Nothing)
        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            If MyStream IsNot Nothing Then
                MyStream.Close()
            End If
            ' After a successful replace the temporary file no longer exists, so this only removes
            ' leftovers from a failed attempt.
            If File.Exists(TempFile) Then
                File.Delete(TempFile)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' 事件，显示说明
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LabelRem_Click(sender As Object, e As EventArgs) Handles LabelRem.Click
        ' Shows the two precedence rules that the merge loop and the parser apply.
        MsgBox("重复字符移除方法：" & vbCrLf & vbCrLf &
               "1 不同字库之间，后面的字库替换前面的字库" & vbCrLf & vbCrLf &
               "1 同一字库内部，后面的字符替换前面的字符" & vbCrLf & vbCrLf,
               MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, "说明")
    End Sub
#End Region
End Class
