Imports System.IO

''' <summary>
''' 创建自定义字库: RtBox_Low holds the characters still to be made (the queue). 开始创建 takes them
''' one at a time from its front, turns each glyph of its Windows font into curve data with
''' CreatFontOnline.StartCreatFontOnline and writes it to the chosen .flb (DrawText.SaveFontData).
''' FormCreateFontShow shows the finished, current and waiting characters, and characters appended
''' there join the end of the queue while it runs.
''' </summary>
Public Class CreatUserFontForm
    Private Sub CreatUserFontForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreatFontOnline.TheCreatUserFontForm = Me
    End Sub

    Private Sub CreatUserFontForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If CreatFontOnline.TheCreatUserFontForm Is Me Then CreatFontOnline.TheCreatUserFontForm = Nothing
    End Sub

    Private Sub BtnFont_Click(sender As Object, e As EventArgs) Handles BtnFont.Click
        Using ThisFontDialog As New FontDialog
            ThisFontDialog.Font = RtBox_Low.Font
            If ThisFontDialog.ShowDialog(Me) = DialogResult.OK Then
                RtBox_Low.Font = ThisFontDialog.Font
                RtBox_Low.SelectAll()
                RtBox_Low.SelectionFont = ThisFontDialog.Font
                RtBox_Low.SelectionLength = 0
            End If
        End Using
    End Sub

    Private Sub BtnStart_Click(sender As Object, e As EventArgs) Handles BtnStart.Click
        RtBox_Low.Text = RtBox_Low.Text.Replace(vbLf, "").Replace(vbCr, "")
        If RtBox_Low.Text.Length = 0 Then
            MsgBox("还没有输入有效字符！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        SaveFileDialog1.Title = "保存字库文件"
        SaveFileDialog1.DefaultExt = "flb"
        SaveFileDialog1.Filter = "字库文件(*.flb)|*.flb"
        SaveFileDialog1.FileName = Path.GetFileName(DrawText.FontLibrary)
        If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If CreatFontToFile(SaveFileDialog1.FileName) Then
            MsgBox("转换完毕！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End If
    End Sub

    ''' <summary>Empties the queue into ThisFileName (a new file), one character at a time.</summary>
    Public Function CreatFontToFile(ByVal ThisFileName As String) As Boolean
        Dim UnitFont(65535) As UnitFontFormat
        Dim DoneChar As New HashSet(Of Char)
        Dim OneCharBox As New RichTextBox
        Dim ShowForm As New FormCreateFontShow
        Dim ThisColor As Color = Color.Black
        BtnStart.Enabled = False
        ShowForm.TextBox2.Text = ""
        ShowForm.Show(Me)
        Try
            DrawText.FontLibrary = ThisFileName
            DrawText.TheWriter = New StreamWriter(ThisFileName, False, System.Text.Encoding.Default)
            Do While RtBox_Low.Text.Length > 0
                RtBox_Low.Select(0, 1)
                Dim ThisChar As Char = RtBox_Low.Text.Chars(0)
                Dim ThisFont As Font = If(RtBox_Low.SelectionFont, RtBox_Low.Font)
                ShowForm.Label1.Text = ThisChar
                ShowForm.TextBox1.Text = If(RtBox_Low.Text.Length >= 2, RtBox_Low.Text.Substring(1), "")
                Application.DoEvents()
                If ThisChar <> " "c AndAlso DoneChar.Add(ThisChar) Then
                    OneCharBox.Text = ThisChar
                    OneCharBox.SelectAll()
                    OneCharBox.SelectionFont = ThisFont
                    OneCharBox.SelectionColor = ThisColor
                    UnitFont(AscW(ThisChar)).BeInput = False
                    ' The colour is read back, so it compares equal to what the box reports.
                    CreatFontOnline.StartCreatFontOnline(UnitFont, OneCharBox, OneCharBox.SelectionColor, False)
                    If UnitFont(AscW(ThisChar)).BeInput Then
                        DrawText.TheWriter.WriteLine("\" & ThisChar)
                        DrawText.TheWriter.WriteLine(UnitFont(AscW(ThisChar)).UnitWith)
                        DrawText.LineNum = UnitFont(AscW(ThisChar)).NumLine - 1
                        DrawText.SplineNum = UnitFont(AscW(ThisChar)).NumSpline - 1
                        DrawText.SaveFontData(True)
                        DrawText.TheWriter.WriteLine("$" & ThisChar)
                    End If
                End If
                ShowForm.TextBox2.Text &= ThisChar
                RtBox_Low.Select(0, 1)
                RtBox_Low.SelectedText = ""
            Loop
            ' The space glyph: its width is that of SpaceCharDefaultWidthBy in the last font used.
            DrawText.TheWriter.WriteLine("\ ")
            DrawText.TheWriter.WriteLine(Math.Round(UnitFont(AscW(SpaceCharDefaultWidthBy)).UnitWith, 15))
            DrawText.TheWriter.WriteLine("$ ")
            ShowForm.Label1.Text = ""
            ShowForm.TextBox1.Text = ""
            CreatFontToFile = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If DrawText.TheWriter IsNot Nothing Then DrawText.TheWriter.Close()
            DrawText.TheWriter = Nothing
            OneCharBox.Dispose()
            If Not ShowForm.IsDisposed Then ShowForm.Close()
            BtnStart.Enabled = True
        End Try
    End Function

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
