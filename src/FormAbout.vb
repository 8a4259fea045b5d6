Public Class FormAbout
End Class
