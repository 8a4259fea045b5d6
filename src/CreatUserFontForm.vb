Public Class CreatUserFontForm
End Class
