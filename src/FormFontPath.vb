''' <summary>
''' Edits the font search settings held on Comput: five backup search paths (indexes 0 to 4), a
''' bridge folder, a local folder and a flag for copying the font library locally. Load copies these
''' values into the text boxes and checkbox, and OK writes them back with the same mapping before
''' closing. Cancel closes without writing, so any edits are discarded. Each path row has a label
''' that opens the shared folder browser. Clearing and browsing change only the form, so nothing
''' reaches Comput until OK.
''' </summary>
Public Class FormFontPath
    '窗体操作部分
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub FormFontPath_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BringToFront()
        TextBox1.Text = Comput.FontPathForSearch(0)
        TextBox2.Text = Comput.FontPathForSearch(1)
        TextBox3.Text = Comput.FontPathForSearch(2)
        TextBox4.Text = Comput.FontPathForSearch(3)
        TextBox5.Text = Comput.FontPathForSearch(4)
        TextBox6.Text = Comput.BridgeFoldOfFontLib
        TextBox7.Text = Comput.LocalFoldOfFontLib
        CheckBox_CreateLocalFontLib.Checked = Comput.CopyFontLibToLocal

        ' Moves each row's two labels to the same height as that row's text box, so the labels
        ' follow the designer's text box positions.
        Label_1L.Top = TextBox1.Top
        Label_1.Top = TextBox1.Top

        Label_2L.Top = TextBox2.Top
        Label_2.Top = TextBox2.Top

        Label_3L.Top = TextBox3.Top
        Label_3.Top = TextBox3.Top

        Label_4L.Top = TextBox4.Top
        Label_4.Top = TextBox4.Top

        Label_5L.Top = TextBox5.Top
        Label_5.Top = TextBox5.Top
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' Writing all five indexes assumes FontPathForSearch has at least five slots, the same
        ' ones read at load. An empty box is stored as an empty string, not removed.
        Comput.FontPathForSearch(0) = TextBox1.Text
        Comput.FontPathForSearch(1) = TextBox2.Text
        Comput.FontPathForSearch(2) = TextBox3.Text
        Comput.FontPathForSearch(3) = TextBox4.Text
        Comput.FontPathForSearch(4) = TextBox5.Text
        Comput.BridgeFoldOfFontLib = TextBox6.Text
        Comput.LocalFoldOfFontLib = TextBox7.Text
        Comput.CopyFontLibToLocal = CheckBox_CreateLocalFontLib.Checked
        Me.Close()
    End Sub
    Private Sub LabelClear_Click(sender As Object, e As EventArgs) Handles LabelClear.Click
        ' The default button is No (Button2), so pressing Enter keeps the paths. Only the five
        ' backup path boxes are blanked; the bridge and local folder boxes keep their text.
        If MessageBox.Show("确实要删除所有备用路径吗？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.Yes Then
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
            TextBox5.Text = ""
        End If
    End Sub

    Private Sub Label_1_Click(sender As Object, e As EventArgs) Handles Label_1.Click
        ' The current path is preselected only if it exists. Otherwise the shared dialog starts
        ' from whatever SelectedPath it last had, which may come from another row. Cancelling the
        ' dialog leaves the box unchanged.
        If System.IO.Directory.Exists(TextBox1.Text) Then
            FolderBrowserDialog1.SelectedPath = TextBox1.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Label_2_Click(sender As Object, e As EventArgs) Handles Label_2.Click
        If System.IO.Directory.Exists(TextBox2.Text) Then
            FolderBrowserDialog1.SelectedPath = TextBox2.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox2.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Label_3_Click(sender As Object, e As EventArgs) Handles Label_3.Click
        If System.IO.Directory.Exists(TextBox3.Text) Then
            FolderBrowserDialog1.SelectedPath = TextBox3.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox3.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Label_4_Click(sender As Object, e As EventArgs) Handles Label_4.Click
        If System.IO.Directory.Exists(TextBox4.Text) Then
            FolderBrowserDialog1.SelectedPath = TextBox4.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox4.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Label_5_Click(sender As Object, e As EventArgs) Handles Label_5.Click
        If System.IO.Directory.Exists(TextBox5.Text) Then
            FolderBrowserDialog1.SelectedPath = TextBox5.Text
        End If
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBox5.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        ' This only shows a message and changes no setting.
        MsgBox("本地字库文件夹指的是随ug的part文件一起存放的字库文件夹", , "说明")
    End Sub
End Class
