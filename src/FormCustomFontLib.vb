Imports System.Drawing.Text

''' <summary>
''' 字库设置 (NX): picks the font NX text features are made with. 确定 sets TheUGNXUsedFont,
''' TheUGNXFontColor and TheUGNXFontHasBeenSet; 取消 leaves them as the caller set them.
''' </summary>
Public Class FormCustomFontLib

    ''' <summary>
    ''' The list is cleared first so that reloading adds no duplicates. The Using block disposes the
    ''' font collection after its names are copied.
    ''' </summary>
    Private Sub FormCustomFontLib_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBoxFont.Items.Clear()
        Using Fonts As New InstalledFontCollection
            For Each ThisFamily As FontFamily In Fonts.Families
                ListBoxFont.Items.Add(ThisFamily.Name)
            Next
        End Using
        If TheUGNXUsedFont IsNot Nothing Then
            ' IndexOf gives -1 when the family is not installed. That leaves no selection, and the
            ' first family is then chosen below.
            ListBoxFont.SelectedIndex = ListBoxFont.Items.IndexOf(TheUGNXUsedFont.FontFamily.Name)
            ' The style is compared exactly, so a combined bold-and-italic font checks neither of
            ' these buttons.
            RdbBold.Checked = (TheUGNXUsedFont.Style = FontStyle.Bold)
            RdbItalic.Checked = (TheUGNXUsedFont.Style = FontStyle.Italic)
        End If
        If ListBoxFont.SelectedIndex < 0 And ListBoxFont.Items.Count > 0 Then ListBoxFont.SelectedIndex = 0
        ' An empty colour, meaning none has been set yet, shows as black.
        LabelColor.BackColor = If(TheUGNXFontColor.IsEmpty, Color.Black, TheUGNXFontColor)
        ShowPreview()
    End Sub

    Private Function SelectedStyle() As FontStyle
        If RdbBold.Checked Then Return FontStyle.Bold
        If RdbItalic.Checked Then Return FontStyle.Italic
        Return FontStyle.Regular
    End Function

    ''' <summary>The chosen family and style, at the size of the caller's font.</summary>
    Private Function SelectedFont() As Font
        If ListBoxFont.SelectedItem Is Nothing Then Return Nothing
        ' The size is 9 points when the caller has no font yet.
        Dim ThisSize As Single = If(TheUGNXUsedFont IsNot Nothing, TheUGNXUsedFont.Size, 9.0!)
        Try
            Return New Font(ListBoxFont.SelectedItem.ToString, ThisSize, SelectedStyle())
        Catch ex As ArgumentException
            Return New Font(ListBoxFont.SelectedItem.ToString, ThisSize)
        End Try
    End Function

    Private Sub ShowPreview()
        Dim ThisFont As Font = SelectedFont()
        If ThisFont Is Nothing Then Exit Sub
        ' The preview always uses 14 points, whatever size the font will have.
        LabelPreview.Font = New Font(ThisFont.FontFamily, 14.0!, ThisFont.Style)
        LabelPreview.ForeColor = LabelColor.BackColor
    End Sub

    ''' <summary>
    ''' One handler serves the list and all three style buttons. A radio change fires it for both
    ''' buttons, which simply redraws the preview twice.
    ''' </summary>
    Private Sub ListBoxFont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBoxFont.SelectedIndexChanged, RdbRegular.CheckedChanged, RdbBold.CheckedChanged, RdbItalic.CheckedChanged
        ShowPreview()
    End Sub

    Private Sub LabelColor_Click(sender As Object, e As EventArgs) Handles LabelColor.Click
        Using ThisColorDialog As New ColorDialog
            ThisColorDialog.Color = LabelColor.BackColor
            If ThisColorDialog.ShowDialog(Me) = DialogResult.OK Then
                LabelColor.BackColor = ThisColorDialog.Color
                ShowPreview()
            End If
        End Using
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Dim ThisFont As Font = SelectedFont()
        If ThisFont Is Nothing Then
            MsgBox("还没有选择字体！", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "提示")
            Exit Sub
        End If
        ' Only OK writes the shared font settings; Cancel or closing the window leaves them
        ' untouched.
        TheUGNXUsedFont = ThisFont
        TheUGNXFontColor = LabelColor.BackColor
        TheUGNXFontHasBeenSet = True
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
