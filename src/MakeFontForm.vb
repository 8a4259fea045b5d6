''' <summary>
''' Converts characters typed or loaded into RichTextBox1 into an .flb font library file through
''' DrawText, using a font picked either from the Windows font dialog or from FormCustomFontLib. The
''' chosen font reaches the generator through DrawText.TheFontToChange, and the custom-library
''' exchange goes through the Comput.TheUGNX fields. The box's background colour records which font
''' path was used last: the custom dialog leaves it yellow, and the Windows dialog resets it to the
''' system window colour. The save handler reads that colour to choose StartCreatFontByUGNX or
''' StartCreatFont. Closing the form enables, shows and focuses gate.TheMainForm again.
''' </summary>
Public Class MakeFontForm

    ''' <summary>
    ''' Both fields start as the default save location and name, and each accepted save dialog
    ''' overwrites them so the next save opens at the last folder and file used.
    ''' </summary>
    Private ThisFontPath As String = Module_NX_CAM.ArcText_Temp_Dir
    Private ThisFontFileName As String = "myFont.flb"

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器所必需的
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(sender As Object, e As EventArgs) Handles MenuItem2.Click
        Try
            OpenFileDialog1.AddExtension = True  '是不是自动增加相应的扩展名
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.CheckFileExists = True  '是否检查文件存在
            OpenFileDialog1.CheckPathExists = True  '是否检查路径存在
            OpenFileDialog1.DefaultExt = "*.rtf"
            OpenFileDialog1.Filter = "字符集(*.rtf)|*.rtf"
            OpenFileDialog1.InitialDirectory = Module_NX_CAM.IniFilePath + "\inifile\Word\"
            OpenFileDialog1.FileName = "国标字符集.rtf"
            If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                Dim tmpRtfFile As String = ""
                ' The box is cleared before loading, so the file's content replaces what was there
                ' rather than being merged with it.
                RichTextBox1.Rtf = ""
                tmpRtfFile = OpenFileDialog1.FileName
                RichTextBox1.LoadFile(tmpRtfFile, RichTextBoxStreamType.RichText)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BringToFront()

        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0

        RichTextBox1.Font = Me.Font
        RichTextBox1.SelectionFont = Me.Font
        ' Seeding the shared font here means a conversion started before any font is picked still
        ' uses the form's font instead of an unset value.
        DrawText.TheFontToChange = RichTextBox1.SelectionFont

        RichTextBox1.AutoWordSelection = True
        RichTextBox1.AutoWordSelection = True
        RichTextBox1.BringToFront()
        RichTextBox1.WordWrap = False
    End Sub

    Private Sub MenuItem9_Click(sender As Object, e As EventArgs) Handles MenuItem9.Click
        Me.Close()
    End Sub

    Private Sub MenuItem4_Click(sender As Object, e As EventArgs) Handles MenuItem4.Click
        Dim ThisFontDialog As New System.Windows.Forms.FontDialog
        ' Selecting everything makes the chosen font apply to the whole text, and an empty box is
        ' rejected before the dialog opens.
        RichTextBox1.SelectAll()

        If RichTextBox1.SelectionLength = 0 Then
            MsgBox("还没有选中任何字符！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "请先选中要设置的字符")
            Exit Sub
        End If
        ThisFontDialog.AllowVectorFonts = True
        ThisFontDialog.AllowScriptChange = True
        ThisFontDialog.AllowSimulations = True
        ThisFontDialog.ScriptsOnly = False
        ThisFontDialog.AllowVerticalFonts = True
        Try
            ThisFontDialog.Font = RichTextBox1.SelectionFont
            If ThisFontDialog.ShowDialog(Me) = DialogResult.OK Then
                DrawText.TheFontToChange = ThisFontDialog.Font
                RichTextBox1.SelectionFont = ThisFontDialog.Font
            Else
                ' On Cancel the generator keeps the box's current font, so TheFontToChange always
                ' mirrors what the user sees.
                DrawText.TheFontToChange = RichTextBox1.SelectionFont
            End If
        Catch ex As Exception
            MsgBox("错误信息： " + ex.ToString)
            ' If anything fails, the generator falls back to whatever font the dialog currently
            ' holds.
            DrawText.TheFontToChange = ThisFontDialog.Font
        Finally
            RichTextBox1.SelectionLength = 0
            ' Resetting to the system window colours marks the box as being on the Windows path,
            ' which the save handler checks by comparing against yellow.
            RichTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
            RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        End Try
    End Sub

    Private Sub MenuItem10_Click(sender As Object, e As EventArgs) Handles MenuItem10.Click
        RichTextBox1.SelectAll()

        If RichTextBox1.SelectionLength = 0 Then
            MsgBox("还没有选中任何字符！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "请先选中要设置的字符")
            Exit Sub
        End If
        Dim ThisForm As New FormCustomFontLib
        Try
            Comput.TheUGNXUsedFont = RichTextBox1.SelectionFont
            Comput.TheUGNXFontColor = RichTextBox1.SelectionColor
            ' The flag is cleared before the dialog opens, so a True left over from an earlier run
            ' cannot make a cancelled dialog apply an old font.
            Comput.TheUGNXFontHasBeenSet = False
            ThisForm.Text = "字库设置 (NX)"
            ThisForm.ShowDialog(Me)
            ' Only FormCustomFontLib setting the flag to True means a font was confirmed, and in
            ' that case its font is adopted for both the box and the generator.
            If Comput.TheUGNXFontHasBeenSet = True Then
                DrawText.TheFontToChange = Comput.TheUGNXUsedFont
                RichTextBox1.SelectionFont = Comput.TheUGNXUsedFont
            Else
                DrawText.TheFontToChange = RichTextBox1.SelectionFont
            End If
        Catch ex As Exception
            MsgBox("错误信息： " + ex.ToString)
        Finally
            RichTextBox1.SelectionLength = 0
            RichTextBox1.ForeColor = System.Drawing.Color.Black
            ' The yellow background is the marker read by the save handler to choose the
            ' custom-library generator.
            RichTextBox1.BackColor = System.Drawing.Color.Yellow
        End Try
    End Sub

    Private Sub MenuItem13_Click(sender As Object, e As EventArgs) Handles MenuItem13.Click
        MsgBox("本子程序可以将Windows字库字体转换为自定义字库，生成后缀名为.flb的字库文件" + _
               vbCrLf + vbCrLf + "本功能主要在下列情况中使用：" + vbCrLf + vbCrLf + "1 系统字库存在缺陷，转换为自定义字库后，修补缺陷" + _
               vbCrLf + vbCrLf + "2 在系统字库基础上，创建新的字库" + vbCrLf + vbCrLf + _
               "3 在指定电脑上安装一些不常用的系统字库，转换后供其他电脑统一使用，便于管理，其他电脑也可避免安装过多字库而影响性能", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "关于本程序")
    End Sub
    ''' <summary>
    ''' The generator origin is reset to (0,0,0) before each run, and the characters and their count
    ''' are copied into DrawText. The spline menu's checked state is passed on as the 10-pole
    ''' option. The completion message appears only when the generator returns without an exception.
    ''' </summary>
    Private Sub SrartToGetFontLib(ByVal UseSystemFunction As Boolean)
        Try
            ' Pending window messages are processed first, so the closed save dialog is repainted
            ' before a long conversion starts.
            Application.DoEvents()
            DrawText.Origin(0) = 0
            DrawText.Origin(1) = 0
            DrawText.Origin(2) = 0

            ' On this path spaces stay in the text. For example, "A B" gives a count of 3 here but
            ' 2 on the other path.
            If UseSystemFunction Then
                DrawText.TheCharString = RichTextBox1.Text
                DrawText.TheCharCount = DrawText.TheCharString.Length
                If DrawText.TheCharCount = 0 Then
                    MsgBox("还没有输入有效字符！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    Exit Sub
                End If
                DrawText.StartCreatFont(Use10PolesSplineMenuItem.Checked)
            Else
                ' Spaces are removed from the box itself, not just from the copy, so the user sees
                ' the characters that were converted. Both paths reject an empty result.
                RichTextBox1.Text = RichTextBox1.Text.Replace(" ", "")
                DrawText.TheCharString = RichTextBox1.Text
                DrawText.TheCharCount = DrawText.TheCharString.Length
                If DrawText.TheCharCount = 0 Then
                    MsgBox("还没有输入有效字符！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "提示")
                    Exit Sub
                End If
                DrawText.StartCreatFontByUGNX(Use10PolesSplineMenuItem.Checked)
            End If
            MsgBox("转换完毕！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub Use10PolesSplineMenuItem_Click(sender As Object, e As EventArgs) Handles Use10PolesSplineMenuItem.Click
        ' Turning the option on takes effect at once. Turning it off first unchecks it, then
        ' checks it again only if the user answers Yes to keeping it on, so answering No leaves it
        ' off.
        If Use10PolesSplineMenuItem.Checked = True Then
            Use10PolesSplineMenuItem.Checked = False
            If MsgBox("10极点样条可提高样条曲线的精度！建议打开这个设置，确实要继续保持打开状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                Use10PolesSplineMenuItem.Checked = True
            End If
        Else
            Use10PolesSplineMenuItem.Checked = True
        End If
    End Sub
    Private Sub MenuItem6_Click(sender As Object, e As EventArgs) Handles MenuItem6.Click
        '  保存字库文件
        SaveFileDialog1.AddExtension = True
        ' The built-in overwrite prompt is off because this handler asks its own three-way
        ' question about an existing file.
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.Title = "保存字库文件"
        SaveFileDialog1.CheckFileExists = False
        SaveFileDialog1.CheckPathExists = False
        SaveFileDialog1.DefaultExt = "*.flb"
        SaveFileDialog1.Filter = "字库文件(*.flb)|*.flb"
        SaveFileDialog1.InitialDirectory = ThisFontPath
        SaveFileDialog1.FileName = ThisFontFileName
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            DrawText.FontLibrary = SaveFileDialog1.FileName
            ThisFontFileName = System.IO.Path.GetFileName(DrawText.FontLibrary)
            ThisFontPath = System.IO.Path.GetDirectoryName(DrawText.FontLibrary)
            Dim tmpreply As MsgBoxResult
            Dim tmpUseSystemFunction As Boolean = True
            ' Only an exact yellow background selects the custom-library path; any other colour
            ' uses the Windows path.
            If RichTextBox1.BackColor = System.Drawing.Color.Yellow Then
                tmpUseSystemFunction = False
            Else
                tmpUseSystemFunction = True
            End If
            If IO.File.Exists(DrawText.FontLibrary) Then
                ' Yes deletes the file and then converts, No converts with the existing file left
                ' in place, and Cancel does nothing.
                tmpreply = MsgBox("字库已经存在： " + vbCrLf + DrawText.FontLibrary + vbCrLf + vbCrLf + _
                "    请确认下列操作：" + vbCrLf + _
                "1.选择<是>,本字库将被覆盖" + vbCrLf + _
                "2.选择<否>，向本字库追加数据" + vbCrLf + _
                "3.选<取消>，不进行任何操作", MsgBoxStyle.YesNoCancel, "警告")
                If tmpreply = MsgBoxResult.Yes Then
                    ' The text is computed exactly as SrartToGetFontLib will compute it, so the
                    ' existing library is deleted only when the conversion will really run. For
                    ' example, a box holding "  " on the yellow path gives an empty string, so the
                    ' file is kept and the empty-input message is shown instead.
                    Dim tmpText As String = If(tmpUseSystemFunction, RichTextBox1.Text, RichTextBox1.Text.Replace(" ", ""))
                    If tmpText.Length > 0 AndAlso IO.File.Exists(DrawText.FontLibrary) Then
                        IO.File.Delete(DrawText.FontLibrary)
                    End If
                    SrartToGetFontLib(tmpUseSystemFunction)
                ElseIf tmpreply = MsgBoxResult.No Then
                    SrartToGetFontLib(tmpUseSystemFunction)
                End If
            Else
                SrartToGetFontLib(tmpUseSystemFunction)
            End If
        End If
    End Sub

    Private Sub MenuItem7_Click(sender As Object, e As EventArgs) Handles MenuItem7.Click

        ' DefaultButton2 makes No the default, so pressing Enter does not clear the text.
        If MsgBox("确实要清空全部字符吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "提示") = MsgBoxResult.No Then
            Exit Sub
        End If
        RichTextBox1.Rtf = ""
    End Sub

    Private Sub MenuItem11_Click(sender As Object, e As EventArgs) Handles MenuItem11.Click
        If MsgBox("确实要导入默认字符吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "提示") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The doubled quote inside the literal stands for a single double-quote character in the
        ' default set.
        RichTextBox1.Text = "01234567890()-=+_@#$%^&*{}[]:;""'<,>.?/\|abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTU" &
    "VWXYZ"
    End Sub

    Private Sub MakeFontForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The main form is enabled and shown again here, so it stays usable after this form closes
        ' in any way.
        gate.TheMainForm.Enabled = True
        gate.TheMainForm.Visible = True
        gate.TheMainForm.Select()
    End Sub

    Private Sub MenuItem14_Click(sender As Object, e As EventArgs) Handles MenuItem14.Click
        MsgBox("在主界面上设置", MsgBoxStyle.Information, "提示")
    End Sub
End Class
