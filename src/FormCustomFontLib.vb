Public Class FormCustomFontLib
End Class
