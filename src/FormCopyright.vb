Public Class FormCopyright
    Dim ThisTitleHeiht As Integer = Me.Height - Me.DisplayRectangle.Height '窗体标题栏的高度
    Dim thisTitleWight As Integer = 4

    Private Sub FormCopyright_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        thisTitleWight = Me.Width - PictureBox1.Width
        ThisTitleHeiht = Me.Height - Me.DisplayRectangle.Height
        ' Client area becomes 676 by 916 (280*2+116, 450*2+16); the anchored picture box stretches
        ' to fill it.
        Me.Width = 280 * 2 + 116 + thisTitleWight '这里的大小即为图片源文件像素值
        Me.Height = 450 * 2 + 16 + ThisTitleHeiht
        ' Read through a stream: Mono's image loader takes the path as it stands, backslashes and all.
        PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Module_NX_CAM.IniFilePath & "\Image\著作权证书_大.png")))
    End Sub
End Class
