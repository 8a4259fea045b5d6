Public Class FormTransScaleCurve
End Class
