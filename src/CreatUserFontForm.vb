Imports System.IO
Imports NXOpen
Imports NXOpen.UF

''' <summary>
''' 创建外部自定义字库: RtBox_Low holds the characters still to be made (the queue). 开始创建 takes them
''' one at a time from its front; for each the user picks its curves in NX (lines, arcs, splines,
''' points) and then its centre line, whose length is the character's width and whose middle is its
''' origin, as in the libraries kept in the part. FormCreateFontShow shows the finished, current and
''' waiting characters, and characters appended there join the end of the queue while it runs. A
''' cancelled pick ends the run; the characters made so far go to the chosen .flb through
''' ModuleCreateInsideLib.WriteOutSideFontLib.
''' </summary>
Public Class CreatUserFontForm
    Private Sub CreatUserFontForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreatFontOnline.TheCreatUserFontForm = Me
    End Sub

    Private Sub CreatUserFontForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If CreatFontOnline.TheCreatUserFontForm Is Me Then CreatFontOnline.TheCreatUserFontForm = Nothing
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
            MsgBox("创建完毕！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
        End If
    End Sub

    ''' <summary>Empties the queue, one character at a time, and writes the characters picked into ThisFileName.</summary>
    Public Function CreatFontToFile(ByVal ThisFileName As String) As Boolean
        Dim CharCurve(TheWindowsCharUpBoundary) As InsideCharCurveStruct
        Dim CurveMask(3) As Selection.MaskTriple
        CurveMask(0).Type = UFConstants.UF_line_type
        CurveMask(1).Type = UFConstants.UF_circle_type
        CurveMask(2).Type = UFConstants.UF_spline_type
        CurveMask(3).Type = UFConstants.UF_point_type
        Dim LineMask(0) As Selection.MaskTriple
        LineMask(0).Type = UFConstants.UF_line_type
        Dim Done As Integer = 0
        Dim ShowForm As New FormCreateFontShow
        BtnStart.Enabled = False
        ShowForm.TextBox2.Text = ""
        ShowForm.Show(Me)
        Try
            Do While RtBox_Low.Text.Length > 0
                Dim ThisChar As Char = RtBox_Low.Text.Chars(0)
                ShowForm.Label1.Text = ThisChar
                ShowForm.TextBox1.Text = RtBox_Low.Text.Substring(1)
                Application.DoEvents()
                If ThisChar <> " "c AndAlso CharCurve(AscW(ThisChar)).CenterLineTag = NXOpen.Tag.Null Then
                    Dim Picked() As NXObject = Nothing
                    Dim CenterLine As TaggedObject = Nothing
                    If Not SelectNXObjects("请选择字符「" & ThisChar & "」的曲线", False, CurveMask, Picked) Then Exit Do
                    If SelectSingleObj("选择中心线", "请选择字符「" & ThisChar & "」的中心线（长度为字宽，中点为字符中心）", False, LineMask, CenterLine) <> Selection.Response.ObjectSelected Then Exit Do
                    With CharCurve(AscW(ThisChar))
                        .CharName = ThisChar
                        .CenterLineTag = CenterLine.Tag
                        Dim Others() As NXObject = Picked.Where(Function(o) o.Tag <> CenterLine.Tag).ToArray()
                        .PointTag = Others.OfType(Of NXOpen.Point)().Select(Function(o) o.Tag).ToArray()
                        .PointIndex = .PointTag.Length - 1
                        .LineTag = Others.OfType(Of NXOpen.Line)().Select(Function(o) o.Tag).ToArray()
                        .LineIndex = .LineTag.Length - 1
                        .ArcTag = Others.OfType(Of NXOpen.Arc)().Select(Function(o) o.Tag).ToArray()
                        .ArcIndex = .ArcTag.Length - 1
                        .SplineTag = Others.OfType(Of NXOpen.Spline)().Select(Function(o) o.Tag).ToArray()
                        .SplineIndex = .SplineTag.Length - 1
                    End With
                    Done += 1
                End If
                ShowForm.TextBox2.Text &= ThisChar
                RtBox_Low.Select(0, 1)
                RtBox_Low.SelectedText = ""
            Loop
            ShowForm.Label1.Text = ""
            If Done = 0 Then Return False
            ' The space gets the width of SpaceCharDefaultWidthBy when that character was made.
            WriteOutSideFontLib(ThisFileName, True, 6.5, SpaceCharDefaultWidthBy, CharCurve)
            DrawText.FontLibrary = ThisFileName
            CreatFontToFile = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If Not ShowForm.IsDisposed Then ShowForm.Close()
            BtnStart.Enabled = True
        End Try
    End Function

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
