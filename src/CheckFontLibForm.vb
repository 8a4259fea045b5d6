' Lists the letters a font library file holds. The file name starts as TheMainForm.TextBoxLib1's
' text, and OpenFontFile lets the user confirm or change it in ThisFileName. Only on OK does
' CheckFontLibFile scan that file and show one character per matching line in TextBox1. Text
' comparison makes InStr case-insensitive, so prefixes match in any case.
Option Compare Text
Imports System.IO

Public Class CheckFontLibForm
    Dim ThisFileName As String = ""
    Dim ThisFont As System.Drawing.Font = Me.Font
   
    Function OpenFontFile(ByVal ThisText As String) As Boolean
        Dim DialogTitle As String = ""
        Try
            OpenFileDialog1.AddExtension = True
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.CheckPathExists = True
            OpenFileDialog1.DefaultExt = ".flb"
            OpenFileDialog1.Filter = "字库文件(*.flb)|*.flb|所有文件(*.*)|*.*"
            ' The current ThisFileName splits into the dialog's starting folder and its
            ' preselected file name.
            OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(ThisText)
            OpenFileDialog1.Title = DialogTitle
            OpenFileDialog1.FileName = Path.GetFileName(ThisText)
            If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ThisFileName = OpenFileDialog1.FileName
                Return True
            Else
                ' On cancel the name falls back to myFont.flb in the temp folder; the False result
                ' stops the scan from running.
                ThisFileName = ArcText_Temp_Dir & "\myFont.flb"
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub CheckFontLibFile()
        Dim Document As System.IO.StreamReader = Nothing
        Dim L_Line As String = ""
        Dim L_Letter As String = ""
        Try
            ' Encoding.Default reads the file in the system's ANSI code page.
            Document = New System.IO.StreamReader(ThisFileName, System.Text.Encoding.Default)
            Do While Not Document.EndOfStream
                L_Line = Document.ReadLine
                ' A line starting with a backslash adds its second character.
                If InStr(L_Line, "\") = 1 Then
                    L_Letter &= Mid(L_Line, 2, 1)
                ElseIf InStr(L_Line, "Start Letter Type") = 1 Then
                    ' "Start Letter Type" fills positions 1–17, so the 22nd character is the fifth
                    ' after the prefix; shorter lines make Mid return an empty string and add
                    ' nothing.
                    L_Letter &= Mid(L_Line, 22, 1)
                End If
            Loop
            Me.TextBox1.Text = L_Letter
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If Document IsNot Nothing Then Document.Close()
        End Try
    End Sub

    Private Sub CheckFontLibForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ThisFileName = TheMainForm.TextBoxLib1.Text
        ' Sized here and on Resize so the text box fills the client area under the menu strip.
        Me.TextBox1.Height = Me.DisplayRectangle.Height - Me.MenuStrip1.Height
    End Sub

    Private Sub CheckFontLibForm_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Me.TextBox1.Height = Me.DisplayRectangle.Height - Me.MenuStrip1.Height
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFontFile(ThisFileName) Then CheckFontLibFile()
    End Sub

    Private Sub SetupFontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupFontToolStripMenuItem.Click
        Dim MyDialog As New FontDialog
        ' The dialog opens with the last chosen font, initially the form's own font.
        MyDialog.Font = ThisFont
        MyDialog.ShowColor = True
        MyDialog.ShowEffects = True
        If MyDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ThisFont = MyDialog.Font
            TextBox1.Font = ThisFont
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
